' Handles the ribbon commands of the HAB header tab. Most handlers first check IsReadOnly and,
' where used, a custom-procedure gate (runCustProc). They then hand the work to c_hab or a modal
' form and, on success, set _IsChanged and raise OnCustomAction with a refresh key so the host
' reloads. Tab pages are filled lazily: getUserControl builds a page's child control the first
' time it is needed and reuses Controls(0) after that. ModifyReportsList builds the report
' template submenu, and ReportHabTemplate_Changed copies the chosen template path into the Tag of
' the print and email buttons, which those handlers then read.
Imports System.IO
Imports System.Threading.Thread
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports LanviVo
Imports ValvaLia
Imports DorlaVex
Imports MidetorLocCore
Imports LanreTo
Imports CalneRio
Imports MidetorNGrep
Imports CylaRa

Partial Public Class ucHabTabKopfdaten
    Inherits XtraUserControl
    Implements IHabTabControls

#Region "Ribbon-Button-Events"
    ''' <summary>
    ''' An unsaved header (IdHabKopf 0) is ignored without a message, and read-only mode shows an
    ''' error. Because of AndAlso, the custom procedure runs only when AllowEdit succeeds, and the
    ''' certificates are filled only when both checks pass.
    ''' </summary>
    Private Sub bbiHabZertFill_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHabZertFill.ItemClick
        Dim intParam As Integer = IdHabKopf

        If IdHabKopf = 0 Then
            Exit Sub
        ElseIf IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        ElseIf AllowEdit() AndAlso runCustProc("HAB_KOPF", "BEFUELLEZERT", intParam) Then
            Call c_hab.Fill_HabZertifikateEK(intParam, 0, 0, 0, "HAB")
            C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Information, "", "")
            _IsChanged = True
            Call EnableButtons(True)
            RaiseEvent OnCustomAction(IdItem, "REFRESH_HAB")
        End If
    End Sub

    ''' <summary>
    ''' The document actions only work while the current tab already holds a ucHabDokument. The
    ''' parameterless getUserControl checks only, so a tab that was never built returns Nothing and
    ''' the click does nothing.
    ''' </summary>
    Private Sub bbiDocNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        Dim uc As IHabTabControls = getUserControl()
        If uc IsNot Nothing AndAlso TypeOf uc Is ucHabDokument Then
            CType(uc, ucHabDokument).OnActionDocNew()
        End If
    End Sub

    Private Sub bbiDocOpen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        Dim uc As IHabTabControls = getUserControl()
        If uc IsNot Nothing AndAlso TypeOf uc Is ucHabDokument Then
            CType(uc, ucHabDokument).OnActionDocOpen()
        End If
    End Sub

    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        Dim uc As IHabTabControls = getUserControl()
        If uc IsNot Nothing AndAlso TypeOf uc Is ucHabDokument Then
            CType(uc, ucHabDokument).OnActionDocDelete()
        End If
    End Sub

    ''' <summary>
    ''' On success the HabArt check buttons are rebuilt for the header before the host is asked to
    ''' reload the header.
    ''' </summary>
    Private Sub bbiAusfuhren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAusfuhren.ItemClick

        If IsReadOnly Then Call C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "") : Exit Sub
        If c_hab.OnAusfuhren_ItemClick(ParentForm, IdHabKopf) Then
            _IsChanged = True
            Call c_hab.HabForm_RefreshHabArtButtons(IdHabKopf, lHabArt)
            RaiseEvent OnCustomAction(IdItem, "REFRESH_KOPFCHANGE")
        End If

    End Sub

    ''' <summary>
    ''' The selected HabArt is 0 when no HabArt item is checked. On success the host is told to
    ''' reload the lots first and then the header.
    ''' </summary>
    Private Sub bbiLosNeubildung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLosNeubildung.ItemClick
        Dim vHabArt As Integer
        If IsReadOnly Then Call C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "") : Exit Sub
        vHabArt = GetSelectedHabArt()
        If c_hab.OnLosNeubildung_ItemClick(IdHabKopf, vHabArt) Then
            _IsChanged = True

            RaiseEvent OnCustomAction(IdItem, "REFRESH_LOS")
            RaiseEvent OnCustomAction(IdItem, "REFRESH_HAB")

        End If
    End Sub

    ''' <summary>
    ''' The delivery-note form is created only when the custom procedure allows it. The header is
    ''' refreshed only when RunModal reports a change.
    ''' </summary>
    Private Sub bbiLieferschein_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLieferschein.ItemClick
        Dim frm As F_BRIRIVO_AbgleichHAB
        If IsReadOnly Then Call C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "") : Exit Sub

        If runCustProc("HAB_KOPF", "LIEFERSCHEIN", IdHabKopf) Then
            frm = New F_BRIRIVO_AbgleichHAB
            If frm.RunModal(IdHabKopf) Then
                RaiseEvent OnCustomAction(IdItem, "REFRESH_HAB")
            End If
            frm.Dispose()
        End If
    End Sub

    Private Sub bbiCIM_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCIM.ItemClick
        c_hab.OnCIM_ItemClick(ParentForm, IdHabKopf)
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim frm As F_Alert
        frm = New F_Alert
        Call frm.RunInForm("HAB_KOPF", IdHabKopf)
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Success is any positive result from c_hab. A zero or negative result leaves _IsChanged and
    ''' the host untouched.
    ''' </summary>
    Private Sub bbiNHholzBuchen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNHholzBuchen.ItemClick
        Dim vHabArt As Integer

        vHabArt = GetSelectedHabArt()
        If c_hab.OnNHholzBuchen_ItemClick(IdHabKopf, vHabArt) > 0 Then
            _IsChanged = True
            RaiseEvent OnCustomAction(IdItem, "REFRESH_HAB")
        End If

    End Sub

    ''' <summary>
    ''' The item's checked state becomes whatever c_hab returns, so the shown state follows c_hab's
    ''' decision and not the click alone. The data reload and button update always follow.
    ''' </summary>
    Private Sub bciFreigaben_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFreigaben.ItemClick
        Dim b As Boolean
        b = bciFreigaben.Checked
        bciFreigaben.Checked = c_hab.OnFreigaben_ItemClick(True, IdHabKopf, IdItem, b)
        RefreshData(0)
        EnableButtons(True)
    End Sub

    Private Sub bciGesperrt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciGesperrt.ItemClick
        Dim b As Boolean
        b = bciGesperrt.Checked
        bciGesperrt.Checked = c_hab.OnGesperrt_ItemClick(True, IdHabKopf, IdItem, b)
        RefreshData(0)
        EnableButtons(True)
    End Sub

    Private Sub bciAbgeschlossen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciAbgeschlossen.ItemClick
        bciAbgeschlossen.Checked = c_hab.OnAbgeschlossen_ItemClick(IdHabKopf, bciAbgeschlossen.Checked)
        RefreshData(0)
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' The refresh event is raised whether or not the dialog changed anything.
    ''' </summary>
    Private Sub bbiRechDefault_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRechDefault.ItemClick
        Dim vHabArt As Integer
        vHabArt = GetSelectedHabArt()
        c_mdiRun.RunF_HAB_Rech_Data(ParentForm, IdHabKopf, 0, IsReadOnly, "KOPF", vHabArt)
        RaiseEvent OnCustomAction(IdItem, "REFRESH_HAB")
    End Sub

    Private Sub bbiPreiskalkulation_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPreiskalkulation.ItemClick
        Dim frm As F_HAB_Preiskalkulation
        frm = New F_HAB_Preiskalkulation
        frm.Run(IdHabKopf, IsReadOnly)
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The result is stored before Dispose so the form is freed before the refresh event is raised.
    ''' </summary>
    Private Sub bbiAuftrag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuftrag.ItemClick
        Dim frm As F_HAB_Auftrag
        Dim bolOk As Boolean
        frm = New F_HAB_Auftrag
        bolOk = frm.Run(IdHabKopf, 0, IsReadOnly, "KOPF")
        frm.Dispose()
        If bolOk Then
            _IsChanged = True
            RaiseEvent OnCustomAction(IdItem, "REFRESH_HAB")
        End If
    End Sub

    Private Sub bbiNatural_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNatural.ItemClick
        Dim frm As F_HAB_Natural
        Dim bolOk As Boolean
        frm = New F_HAB_Natural
        bolOk = frm.Run(IdHabKopf, 0, IsReadOnly, "KOPF")
        frm.Dispose()
        If bolOk Then
            _IsChanged = True
            RaiseEvent OnCustomAction(IdItem, "REFRESH_HAB")
        End If
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim frm As F_DetailInfo
        frm = New F_DetailInfo
        Call frm.Run(IdHabKopf, "HAB_KOPF")
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The button's Tag holds the template path set by ReportHabTemplate_Changed. An empty Tag
    ''' skips the file check and the report is generated with an empty path. An existing file is
    ''' saved as the PFAD_HAB_VORLAGEN option; a missing file shows an error naming the path and
    ''' caption, and printing stops.
    ''' </summary>
    Private Sub bbiAusdruckEinfachHolz_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAusdruckEinfachHolz.ItemClick
        Dim rep As XtraReport
        If bbiAusdruckEinfachHolz.Tag <> "" Then
            Dim f As FileInfo = New FileInfo(bbiAusdruckEinfachHolz.Tag)
            If f.Exists Then
                C_Optionen.SetText("PFAD_HAB_VORLAGEN", bbiAusdruckEinfachHolz.Tag)
            Else
                C_MssgBox.Meldung("FE-GL-25 {" & bbiAusdruckEinfachHolz.Tag & "}{" & bbiAusdruckEinfachHolz.Caption & "}", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If
        End If

        If runCustProc("HAB_KOPF", "DRUCK", IdHabKopf) Then
            rep = c_hab.GenerateReport(IdHabKopf, bbiAusdruckEinfachHolz.Tag)
            Dim frm As F_R_PrintRibb
            frm = New F_R_PrintRibb
            Call frm.PrintReport(rep)
            frm.ShowDialog()
            frm.Dispose()
            ' The list is rebuilt so the template just used, now stored as the default, is sorted
            ' first and selected again.
            Call ModifyReportsList()
        End If
    End Sub

    Private Sub bbiEmailHab_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmailHab.ItemClick
        c_hab.OnEmailHab_ItemClick(IdHabKopf, bbiEmailHab.Tag)
    End Sub

    ''' <summary>
    ''' Both send buttons share this handler. The third argument is True only for the background
    ''' variant, and nothing happens for an unsaved header.
    ''' </summary>
    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick, bbiVersandMailDruckBckg.ItemClick
        Dim versand As C_VersandMail
        If IdHabKopf > 0 Then
            versand = New C_VersandMail(ParentForm)
            versand.AddDataForSend(IdHabKopf, "F_HAB", (e.Item Is bbiVersandMailDruckBckg))
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs only while the save button is disabled. This forces read-only mode when the main form
    ''' is read-only or no page is selected, but never switches read-only mode back off.
    ''' </summary>
    Private Sub xtcKopfdaten_Click(sender As Object, e As EventArgs) Handles xtcKopfdaten.Click
        If Not bbiSpeichern.Enabled Then
            If frmParameter.IsReadOnlyMain Or xtcKopfdaten.SelectedTabPage Is Nothing Then
                IsReadOnly = True
            End If
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Builds the target page's control before the switch (checkOnly False), so the page already
    ''' has content when it is shown. Pages without a Name are skipped.
    ''' </summary>
    Private Sub xtcKopfdaten_SelectedPageChanging(sender As Object, e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles xtcKopfdaten.SelectedPageChanging
        If e.Page IsNot Nothing AndAlso e.Page.Name <> "" Then
            getUserControl(e.Page, False)
        End If
    End Sub


    Private Function getUserControl() As IHabTabControls
        Return getUserControl(xtcKopfdaten.SelectedTabPage, True)
    End Function

    ''' <summary>
    ''' With checkOnly True, an empty page returns Nothing. Otherwise an empty page gets a new
    ''' control under a wait dialog, and a page that already has one returns Controls(0).
    ''' </summary>
    Private Function getUserControl(selectedTabPage As XtraTabPage, checkOnly As Boolean) As IHabTabControls
        Dim uc As XtraUserControl

        Dim ColString As Collection

        If checkOnly AndAlso selectedTabPage.Controls.Count = 0 Then
            Return Nothing
        ElseIf selectedTabPage.Controls.Count = 0 Then

            ' Loads the localized texts 205 and 311, which supply the wait dialog's texts.
            ColString = C_Loc.LoadColString(0, "205,311", "")
            Call WaitFormDialog.ShowForm(ParentForm, ColString.Item("311"), ColString.Item("205"))

            uc = Nothing
            ' Each child gets its own Clone of frmParameter, and the document tab's clone gets
            ' ActionName KOPF. Page names not listed here get a ucHabKopf.
            Select Case selectedTabPage?.Name
                Case xtpKopf.Name
                    uc = New ucHabKopf(frmParameter.Clone)
                Case xtpKopfDoc.Name
                    Dim param As C_HabFormParameter = frmParameter.Clone()
                    param.ActionName = "KOPF"
                    uc = New ucHabDokument(param)
                Case xtpVermZuord.Name
                    uc = New ucHabVermZuordnung(frmParameter.Clone)


                Case Else
                    uc = New ucHabKopf(frmParameter.Clone)
            End Select

            ' The wait dialog is closed on both branches so it cannot stay open after the control
            ' is built.
            If uc Is Nothing Then
                Call WaitFormDialog.CloseForm()
                Return Nothing
            Else
                selectedTabPage.Controls.Add(uc)
                uc.Dock = DockStyle.Fill
                Dim ucInterface As IHabTabControls = uc
                ucInterface.IdHabKopf = IdHabKopf
                ucInterface.HabTab = selectedTabPage?.Name
                ucInterface.Run()
                ' The handler is attached once, when the control is created, and marks the header
                ' as no longer new when the child cancels editing.
                AddHandler ucInterface.OnButtonCancelEditClick, Sub()
                                                                    bolIsNew = False
                                                                End Sub
                ucInterface = Nothing

                Call WaitFormDialog.CloseForm()
                Return uc

            End If
        Else
            ' For an existing control, IdHabKopf is pushed again on every call so the child always
            ' carries the current header id, for example after a new header was first saved.
            Dim ucTab As IHabTabControls = selectedTabPage.Controls(0)
            ucTab.IdHabKopf = IdHabKopf
            Return ucTab
        End If

    End Function

    ''' <summary>
    ''' Reads the first standard model for HAB_LOS, splits it at semicolons and sets a flag when any
    ''' entry contains the name of the lock or release button. For example "bciGesperrt;bbiX" sets
    ''' only bolGesperrtLos. The flags are only ever set to True here.
    ''' </summary>
    Private Sub RefreshEingabeKopfLos()
        Dim dt As DataTable
        dt = C_Data.Table("SELECT MODEL FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1")
        If dt.Rows.Count <> 0 Then
            Dim vModelControls() As String
            vModelControls = Split(dt.Rows(0).Item("MODEL").ToString, ";")
            For i = 0 To UBound(vModelControls)
                If vModelControls(i).Contains("bciGesperrt") Then
                    bolGesperrtLos = True
                ElseIf vModelControls(i).Contains("bciFreigaben") Then
                    bolFreigabenLos = True
                End If
            Next i
        End If
    End Sub

    Private Function AllowEdit() As Boolean

        AllowEdit = c_hab.AllowEdit(IdHabKopf)

    End Function


    ''' <summary>
    ''' Has no Handles clause. When an item becomes checked, every other item with a different Tag
    ''' is unchecked. Unchecking leaves all items unchecked, and GetSelectedHabArt then returns 0.
    ''' </summary>
    Private Sub bciHabArt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim bci As BarCheckItem
        bci = CType(e.Item, DevExpress.XtraBars.BarCheckItem)
        If bci.Checked Then
            For i = 0 To lHabArt.Count - 1
                If bci.Tag <> lHabArt(i).Tag Then
                    lHabArt(i).Checked = False
                End If
            Next
        End If
        bci = Nothing
    End Sub

    ''' <summary>
    ''' Old items are disposed and their handlers released before the links are cleared, so repeated
    ''' calls do not pile up items or handlers.
    ''' </summary>
    Private Sub ModifyReportsList()
        Dim strStdTemplate As String
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf ReportHabTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()


        strStdTemplate = C_Optionen.GetText("PFAD_HAB_VORLAGEN")

        ' DELETE DEFAULT BUTTONS AND CREATE ITEMS AN BINDINGS ##########################################################################################################
        If Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim di As DirectoryInfo = New DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim arrFi As FileInfo() = di.GetFiles("HAB_*.repx")
            Dim arrFiCust As FileInfo() = di.GetFiles("CUST_HAB_*.repx")
            Dim list As List(Of FileInfo) = System.Linq.Enumerable.ToList(arrFi.Union(arrFiCust))
            Dim lItems As List(Of BarItem) = New List(Of BarItem)
            Dim itm As BarItem
            If list.Count = 0 Then
                ' When no template files are found, a single placeholder item with an empty Tag is
                ' added, so printing runs without a template path.
                itm = New BarButtonItem(rcHAB.Manager, CStr(ColString.Item("1419")), 85)
                itm.Name = "bbiR_" + itm.Caption
                itm.Tag = ""
                AddHandler itm.ItemClick, New ItemClickEventHandler(AddressOf ReportHabTemplate_Changed)
                lItems.Add(itm)
            Else

                For Each vFi As FileInfo In list
                    Dim strDispText As String = System.IO.Path.GetFileNameWithoutExtension(vFi.FullName)
                    ' Both prefixes are stripped for display. For example, CUST_HAB_Lieferung
                    ' becomes "Lieferung", and HAB_Standard becomes "Standard".
                    strDispText = Replace(strDispText, "CUST_HAB_", "")
                    strDispText = Replace(strDispText, "HAB_", "")

                    Dim itmTemplate As BarButtonItem = New BarButtonItem(rcHAB.Manager, strDispText, 85)
                    itmTemplate.Name = "bbiR_" + System.IO.Path.GetFileNameWithoutExtension(vFi.FullName)
                    itmTemplate.Tag = vFi.FullName
                    AddHandler itmTemplate.ItemClick, AddressOf ReportHabTemplate_Changed
                    lItems.Add(itmTemplate)
                Next vFi
            End If
            ' The sort key is False for the stored default template, and False sorts before True.
            ' Since OrderBy is stable, the others keep their order: with [A,B,C] and default B the
            ' result is [B,A,C].
            lItems = System.Linq.Enumerable.ToList(lItems.OrderBy(Function(o) o.Tag <> strStdTemplate))
            bsiRepTemplate.AddItems(lItems.ToArray())
        End If
        ' The first entry is selected by calling the handler with e Nothing. The submenu is shown
        ' only when there is more than one entry to choose from.
        If bsiRepTemplate.ItemLinks.Count > 0 Then
            Call ReportHabTemplate_Changed(bsiRepTemplate.ItemLinks(0), Nothing)
        End If
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)
    End Sub

    ''' <summary>
    ''' With e Nothing, sender is an item link and its Item is read late-bound. Either way the
    ''' selected template's Tag is copied to the print and email buttons.
    ''' </summary>
    Private Sub ReportHabTemplate_Changed(sender As Object, e As ItemClickEventArgs)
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
    ''' Always passes the current header id and False to c_hab. The folder path returned through
    ''' strFolderpath is not used.
    ''' </summary>
    Private Function runCustProc(pStrTab As String, pButton As String, pIdItem As Integer) As Boolean
        Dim strFolderpath As String = ""
        runCustProc = c_hab.runCustProc(IdHabKopf, pStrTab, pButton, pIdItem, False, strFolderpath)
    End Function

    ''' <summary>
    ''' Returns the Tag of the first checked HabArt item as an Integer, or 0 when none is checked.
    ''' </summary>
    Private Function GetSelectedHabArt()
        Dim vHabArt As Integer = 0
        For i = 0 To lHabArt.Count - 1
            If lHabArt(i).Checked Then
                vHabArt = CInt(lHabArt(i).Tag)
                Exit For
            End If
        Next
        Return vHabArt
    End Function

End Class
