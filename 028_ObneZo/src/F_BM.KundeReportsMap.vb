' Builds the customer report template menus and handles the ribbon commands of the F_BM form:
' docked document layout, map creation, ELDAT export, mail dispatch, additional texts, EUDR
' relations, alerts and opening the linked contract. InitKundeReportsList scans the print template
' folder for BMKAUFER_ and CUST_BMKAUFER_ report files. It fills the template submenu, then
' mirrors that submenu into the preview popup, tagging each item with the template's full path.
' Editing commands check read-only state first, then the locked check box, and stop with a message
' on either. Commands act on the record id IdBM_Kopf held by the form, and Option Strict Off
' allows the late-bound sender access in the document handlers.
Option Strict Off
Option Explicit On
Imports DevExpress.XtraBars
Imports LanviVo
Imports JalviVia
Imports CalneRio

Partial Public Class F_BM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Can run repeatedly, so it first tears down the items built by an earlier call. It then
    ''' rebuilds the template submenu, preselects its first entry and derives the preview popup and
    ''' button style from what was built.
    ''' </summary>
    Private Sub InitKundeReportsList()

        ' Old items go to C_Menu.DisposeItems together with their click handler before the links
        ' are cleared, so a repeated call starts from an empty submenu.
        CalneRio.C_Menu.DisposeItems(bsiRepKundeTemplate.ItemLinks, AddressOf KundeRepTemplate_Changed)

        bsiRepKundeTemplate.ItemLinks.Clear()

        ' DefaultPrint Item 
        Dim bolDefaultPrint As Boolean = True
        ' Configured default template path; it is blanked when the file no longer exists, so the
        ' ordering below then moves no file-based entry forward.
        Dim _bmKundeVorlage = LanviVo.C_Optionen.GetText("PFAD_BM_KAUFER_VORLAGEN")
        If _bmKundeVorlage <> "" Then
            If Not New IO.FileInfo(_bmKundeVorlage).Exists Then _bmKundeVorlage = ""
        End If

        ' Holzlieferungen mit Standard- reports
        If IO.Directory.Exists(LanviVo.C_SharedData.PathPrintTempLates) Then

            Dim di = New IO.DirectoryInfo(LanviVo.C_SharedData.PathPrintTempLates)
            ' The pattern BMKAUFER_* does not match names starting with CUST_, so the two arrays
            ' never overlap and the union keeps every file.
            Dim aryFiles = di.GetFiles("BMKAUFER_*.repx")
            Dim aryCustFiles = di.GetFiles("CUST_BMKAUFER_*.repx")
            Dim files = aryFiles.Union(aryCustFiles).ToList
            Dim lst As New List(Of BarItem)

            ' With no template files, the submenu gets a single fallback entry with an empty Tag.
            ' bolDefaultPrint is set to False so that the popup does not receive that same
            ' fallback entry a second time.
            If files.Count = 0 Then
                Dim _link As BarItem
                _link = New BarButtonItem(rcBM.Manager, ColString("1419"), 85)
                _link.Name = "bbiR_" + _link.Caption
                _link.Tag = ""
                AddHandler _link.ItemClick, AddressOf KundeRepTemplate_Changed
                lst.Add(_link)

                bolDefaultPrint = False
            Else
                For Each fi As System.IO.FileInfo In files
                    Dim _reportTemplateName = System.IO.Path.GetFileNameWithoutExtension(fi.FullName)
                    ' The custom prefix is stripped before the plain one: CUST_BMKAUFER_Rechnung
                    ' and BMKAUFER_Rechnung both become the caption Rechnung. Their Names still
                    ' differ because they use the full file name.
                    _reportTemplateName = Replace(_reportTemplateName, "CUST_BMKAUFER_", "")
                    _reportTemplateName = Replace(_reportTemplateName, "BMKAUFER_", "")
                    Dim _link As BarItem
                    Dim _bbi As BarButtonItem

                    _bbi = New BarButtonItem(rcBM.Manager, _reportTemplateName, 85)
                    _bbi.Name = "bbiR_" + System.IO.Path.GetFileNameWithoutExtension(fi.FullName)
                    ' The Tag carries the template's full path; the preview popup copies it from
                    ' here.
                    _bbi.Tag = fi.FullName
                    _link = _bbi
                    AddHandler _link.ItemClick, AddressOf KundeRepTemplate_Changed
                    lst.Add(_link)
                Next
            End If

            ' OrderBy on a Boolean puts False first and keeps the existing order otherwise. The
            ' entry whose Tag equals the configured default path therefore moves to the top, and
            ' the list is unchanged when nothing matches.
            lst = lst.OrderBy(Function(o) o.Tag <> _bmKundeVorlage).ToList()

            bsiRepKundeTemplate.AddItems(lst.ToArray())

        End If

        ' Runs the same handler a click would use, on the first link, which is the configured
        ' default when one was found; the event args are passed as Nothing.
        If bsiRepKundeTemplate.ItemLinks.Count > 0 Then
            KundeRepTemplate_Changed(bsiRepKundeTemplate.ItemLinks(0), Nothing)
        End If
        ' The template submenu is shown only when there is an actual choice; with zero or one
        ' entry it is hidden.
        bsiRepKundeTemplate.Visibility = If(bsiRepKundeTemplate.ItemLinks.Count > 1,
                                              DevExpress.XtraBars.BarItemVisibility.Always,
                                              DevExpress.XtraBars.BarItemVisibility.Never)

        ' Popup PreView / Template-Auswahl
        CalneRio.C_Menu.DisposeItems(pmReportKunde.ItemLinks, AddressOf bbiRepKundePreview_ItemClick)

        pmReportKunde.ItemLinks.Clear()
        ' The button's handler is removed before it may be added again at the end, so repeated
        ' calls do not attach it twice.
        RemoveHandler bbiReportKundePreview.ItemClick, AddressOf bbiRepKundePreview_ItemClick
        bbiReportKundePreview.Tag = ""
        ' Every template entry is copied into the popup with the same caption and Tag (the file
        ' path).
        For intI = 0 To bsiRepKundeTemplate.ItemLinks.Count - 1
            Dim _link As BarItem
            Dim _bbi As BarButtonItem

            _bbi = New BarButtonItem(rcBM.Manager, bsiRepKundeTemplate.ItemLinks(intI).Caption, 85)
            _bbi.Tag = bsiRepKundeTemplate.ItemLinks.Item(intI).Item.Tag
            _link = _bbi
            AddHandler _link.ItemClick, AddressOf bbiRepKundePreview_ItemClick
            pmReportKunde.ItemLinks.Add(_link)
        Next
        ' Stays True when the template folder is missing or contained files; the default print
        ' entry with an empty Tag is then appended last.
        If bolDefaultPrint Then
            Dim _link As BarItem
            _link = New BarButtonItem(rcBM.Manager, ColString("1419"), 85)
            _link.Name = "bbiR_" + _link.Caption
            _link.Tag = ""
            AddHandler _link.ItemClick, AddressOf bbiRepKundePreview_ItemClick
            pmReportKunde.ItemLinks.Add(_link)
        End If

        ' Example: two template files give three popup entries and a drop-down button. A missing
        ' folder gives only the default entry: the submenu is hidden and the button is plain with
        ' an empty Tag.
        If pmReportKunde.ItemLinks.Count > 1 Then
            bbiReportKundePreview.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Else
            bbiReportKundePreview.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Default
            ' With exactly one entry the button itself carries that entry's Tag, and its click
            ' goes straight to the preview handler.
            If pmReportKunde.ItemLinks.Count = 1 Then bbiReportKundePreview.Tag = pmReportKunde.ItemLinks(0).Item.Tag
            AddHandler bbiReportKundePreview.ItemClick, AddressOf bbiRepKundePreview_ItemClick
        End If

    End Sub
    ''' <summary>
    ''' Maximizing a document collapses the ribbon but keeps its page headers visible, and stops the
    ''' document from being dragged; Restored undoes all three.
    ''' </summary>
    Private Sub docHolz_Maximized(sender As Object, e As EventArgs) Handles docHolz.Maximized
        rcBM.Minimized = True
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub
    Private Sub docHolz_Restored(sender As Object, e As EventArgs) Handles docHolz.Restored
        rcBM.Minimized = False
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    ''' <summary>
    ''' Creates the widget view wrapper and restores its saved configuration under the form's name.
    ''' </summary>
    Private Sub F_BM_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Widgetview
        clVW = New C_WidgetView(wvBM)
        clVW.LoadConfiguration(Name)
        ' The grid's Tag is False while LoadFormDX restores the form and both grids, and True
        ' again afterwards, so code reading this Tag can tell the restore phase apart.
        objPolter.gvPolter.Tag = False
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {objPolter.gcPolter, objEUDR.Grid})
        objPolter.gvPolter.Tag = True
        objPolter.gvPolter.FocusInvalidRow()

    End Sub
    Private Sub wvBM_ControlShown(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.DeferredControlLoadEventArgs) Handles wvBM.ControlShown

    End Sub


    ''' <summary>
    ''' Same ribbon and dragging behaviour as the wood document, for the Polter document.
    ''' </summary>
    Private Sub docPolter_Maximized(sender As Object, e As EventArgs) Handles docPolter.Maximized
        rcBM.Minimized = True
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub
    Private Sub docPolter_Restored(sender As Object, e As EventArgs) Handles docPolter.Restored
        rcBM.Minimized = False
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub
    ''' <summary>
    ''' Same ribbon and dragging behaviour, for the EUDR document.
    ''' </summary>
    Private Sub docEUDR_Maximized(sender As Object, e As EventArgs) Handles docEUDR.Maximized
        rcBM.Minimized = True
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub
    Private Sub docEUDR_Restored(sender As Object, e As EventArgs) Handles docEUDR.Restored
        rcBM.Minimized = False
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub
    Private Sub docMap_CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.ButtonEventArgs) Handles docMap.CustomButtonClick
        ' Floats the map 200 pixels right of and below the form's top-left corner, at half the
        ' form's size. Example: a form at (100,50) sized 1200x800 gives a float at (300,250) sized
        ' 600x400.
        If e.Button.Properties.Tag = "MAP_FLOAT" Then
            Dim loc As New Drawing.Point(Me.Location.X + 200, Me.Location.Y + 200)
            Dim Size As New Drawing.Size(Me.Width / 2, Me.Height / 2)
            dmBM.View.Controller.Float(docMap, loc, Size)
            CType(docMap.Control, ucMapBM).ShowRibbonBar(True, True)
        End If

    End Sub


    Private Sub bbiSyncNL_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSyncNL.ItemClick
        Dim clNL As New C_NetLogistik(Me)
        ' Synchronisation runs only when the connection check succeeds; otherwise the click does
        ' nothing further.
        If clNL.ValidConnection Then
            clNL.SyncBereitstellung(IdBM_Kopf)
        End If
    End Sub


#Region "Map"

    ''' <summary>
    ''' Same guards as the single map; the True argument asks MapKarteErtellen for the overview
    ''' variant.
    ''' </summary>
    Private Sub bbiMapAllErstellen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMapAllErstellen.ItemClick
        If bolReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            LanviVo.C_MssgBox.Meldung("FE-HV-03", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        MapKarteErtellen(True)
    End Sub

    Private Sub bbiMapErstellen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMapErstellen.ItemClick
        If bolReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            LanviVo.C_MssgBox.Meldung("FE-HV-03", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        MapKarteErtellen(False)
    End Sub

    ''' <summary>
    ''' Nothing is opened when the record has no Polter points of interest. When the map dialog's
    ''' Run returns True, the Polter control is reloaded with the form's current read-only or locked
    ''' state.
    ''' </summary>
    Private Sub MapKarteErtellen(bolOverview As Boolean)
        ' Loads the localized strings used by the map before the dialog is built.
        MidetorLocCore.C_Loc.LoadColString(0, "567,432,563,576,2046")
        Dim lst = c_BM.GetPolterPOI(IdBM_Kopf)
        If lst.Count = 0 Then
            LanviVo.C_MssgBox.Meldung("FE-BM-04{}", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        Dim frmMap = New F_BM_Map(False)
        If frmMap.Run(IdBM_Kopf, bolOverview) Then
            objPolter.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)
        End If
        frmMap.Dispose()
    End Sub

#End Region


    Private Sub bbiExportEldat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportEldat.ItemClick
        Dim clsExport = New C_EldatExport(IdBM_Kopf)

        ' The export returns a file name. The path message and the offer to open the file appear
        ' only if that file exists, and errors while opening it are shown rather than propagated.
        Dim _fn As String = clsExport.Create_Holzbereitstellung
        If IO.File.Exists(_fn) Then
            LanviVo.C_MssgBox.Meldung("IN-G1-11{" + _fn + "}")
            Try
                If C_MssgBox.Meldung("SI-G1-04") = MsgBoxResult.Yes Then
                    C_PrintXtra.OpenFile(_fn)
                End If
            Catch ex As Exception
                LanviVo.C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & ex.Message, ucMssgBoxTyp.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Both the direct and the background button end here. The background flag is True only when
    ''' the background variant was clicked, and nothing is queued for a record id of zero or less.
    ''' </summary>
    Private Sub bbiVersandMailDruckKunde_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVersandMailDruckKunde.ItemClick, bbiVersandMailDruckKundeBckg.ItemClick
        If IdBM_Kopf > 0 Then
            Dim clVM = New C_VersandMail(Me)
            Dim bolBackground As Boolean = e.Item Is bbiVersandMailDruckKundeBckg
            clVM.AddDataForSend(IdBM_Kopf, "F_BM.Kunde", bolBackground)
        End If
    End Sub
    Private Sub bbiVersandMailDruckSpediter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVersandMailDruckSpediter.ItemClick,
        bbiVersandMailDruckSpediterBckg.ItemClick
        If IdBM_Kopf > 0 Then
            Dim clVM = New C_VersandMail(Me)
            Dim bolBackground As Boolean = e.Item Is bbiVersandMailDruckSpediterBckg
            clVM.AddDataForSend(IdBM_Kopf, "F_BM.Spediteur", bolBackground)
        End If
    End Sub

#Region "Zustexte Vertrag"

    ''' <summary>
    ''' Clears text slot 1 in both its reference and its RTF content, then reruns the slot 1 info
    ''' control so it shows the empty state.
    ''' </summary>
    Private Sub bbiZusTxt1Delete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZusTxt1Delete.ItemClick
        If bolReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            LanviVo.C_MssgBox.Meldung("FE-HV-03", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        DorlaVex.C_Data.ExecuteSQL(" UPDATE BM_KOPF SET ID_T_ZUSTEXTE1  = NULL,ZUS_TEXT_RTF1 = NULL WHERE BM_KOPF.ID = " & IdBM_Kopf)
        objZusTextRTF1Info.Run(IdBM_Kopf, "BM_KOPF", 1, bolReadOnly Or bciGesperrt.Checked)
    End Sub

    ''' <summary>
    ''' Same as slot 1, for ID_T_ZUSTEXTE2 and ZUS_TEXT_RTF2.
    ''' </summary>
    Private Sub bbiZusTxt2Delete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZusTxt2Delete.ItemClick
        If bolReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            LanviVo.C_MssgBox.Meldung("FE-HV-03", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        DorlaVex.C_Data.ExecuteSQL(" UPDATE BM_KOPF SET ID_T_ZUSTEXTE2  = NULL,ZUS_TEXT_RTF2 = NULL WHERE BM_KOPF.ID = " & IdBM_Kopf)
        objZusTextRTF2Info.Run(IdBM_Kopf, "BM_KOPF", 2, bolReadOnly Or bciGesperrt.Checked)
    End Sub

#End Region

    ''' <summary>
    ''' The widget view layout is saved under the form's name only when the settings dialog's Run
    ''' returns True.
    ''' </summary>
    Private Sub bbiFenster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFensterEinstellen.ItemClick
        Dim clw As New F_WidgetView_Document
        If clw.Run(clVW) Then
            C_Position.SaveWidgetView(Name, wvBM)
        End If
        clw.Dispose()
    End Sub

    ''' <summary>
    ''' Alerts are keyed by table name and the record id as a string.
    ''' </summary>
    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim clForm As New F_Alert
        clForm.RunInForm("BM_KOPF", CStr(IdBM_Kopf))
        clForm.Dispose()
    End Sub

    Private Sub tgsEldat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgsEldat.ItemClick
        ' The CASE flips the flag: 1 becomes 0, and any other value, NULL included, becomes 1.
        DorlaVex.C_Data.ExecuteSQL("UPDATE BM_KOPF SET IST_ELDAT_ERHALTEN = CASE WHEN IST_ELDAT_ERHALTEN =1 THEN 0 ELSE 1 END WHERE ID =0" & IdBM_Kopf)
    End Sub

    ' EUDR
    Private Sub bbiEUDR_New_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_New.ItemClick

        ' Creating or adding EUDR relations needs a record id, so both handlers return silently
        ' for id 0 before the guards. Removing does not check the id.
        If IdBM_Kopf = 0 Then Return
        If bolReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            LanviVo.C_MssgBox.Meldung("FE-HV-03", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        objEUDR.RelationEUDR_CreateAdd()
    End Sub
    Private Sub bbiEUDR_Add_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Add.ItemClick

        If IdBM_Kopf = 0 Then Return

        If bolReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            LanviVo.C_MssgBox.Meldung("FE-HV-03", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        objEUDR.RelationEUDR_Add()
    End Sub
    Private Sub bbiEUDR_Del_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Del.ItemClick

        If bolReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        If bciGesperrt.Checked Then
            LanviVo.C_MssgBox.Meldung("FE-HV-03", LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If
        objEUDR.RelationEUDR_Remove()
    End Sub

    ''' <summary>
    ''' Reads the address category type of the linked contract and opens the contract form with the
    ''' name HOLZVERTRAGE_ followed by that type. Without a matching row the name stays empty and
    ''' nothing is opened.
    ''' </summary>
    Private Sub bbiVertrag_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVertrag.ItemClick
        Dim _typeName As String = ""

        Dim tbl = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.TYP FROM VERTRAG_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS WHERE VERTRAG_KOPF.ID = " & IdVertragKopf)

        If tbl.Rows.Count > 0 Then
            _typeName = "HOLZVERTRAGE_" & tbl.Rows(0).Item("TYP").ToString
        End If
        tbl = Nothing
        If _typeName <> "" Then
            c_mdiRun.RunF_Vertrag(Me, IdVertragKopf, _typeName)
        End If
    End Sub
End Class
