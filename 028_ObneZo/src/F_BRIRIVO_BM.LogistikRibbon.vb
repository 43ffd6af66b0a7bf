' Ribbon and tab logic for the provision-notice form: map display on the logistics tab, the
' picture list, the ribbon buttons, and report printing. The form has two modes.
' EnableButtons(False) switches to editing, EnableButtons(True) switches back to viewing, and the
' handlers read the enabled state of bbiSpeichern and bbiBearbeiten to tell which mode is active.
' Saving validates both data controls and stores the header, which yields ID_BereitsMeldung. That
' ID is then passed to every child control before the dependent data and the JALVEVIA data are
' written. Choosing a report template stores its file path in bbiDruck.Tag, and printing reads it
' from there.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraRichEdit.Utils
Imports DevExpress.XtraTab
Imports DevExpress.XtraTreeList
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports System.IO
Imports System.Windows.Forms.AxHost
Imports LanviVo
Imports LanviVo.C_LogPar
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports MidetorLocCore
Imports ObneZo.c_mdiRun
Imports SoltaRo
Imports LanreTo
Imports CalneRio
Imports MidetorNGrep
Imports CylaRa

Partial Public Class F_BRIRIVO_BM
    Inherits RibbonForm
    ' An ID of 0 is a new record; the lock key of a provision notice.
    Private Const enNullstellen As Integer = 0
    ''' <summary>
    ''' Used together with ID_BereitsMeldung when the record lock is released in FormClosing.
    ''' </summary>
    Private Const CONST_LOCK_ID_BEREITSMELDUNG As String = "ID_BEREITSMELDUNG"

    ' The map's tooltip switch is kept for the user.
    Private Sub Map_TooltipVisibilityChanged(pIsAlwaysVisible As Boolean)
        C_Map.SetTooltipVisibility(pIsAlwaysVisible)
    End Sub

#Region "TAB Logistik"

    ''' <summary>
    ''' Assigning to the property name inside Get is the value that is returned, so every access
    ''' reads the map of ucMapTA at that moment.
    ''' </summary>
    Public ReadOnly Property MapControl As GMapControl
        Get
            MapControl = ucMapTA.Map
        End Get
    End Property

    ''' <summary>
    ''' The overlay stored in goLogistik must exist before SelectGeoObject runs, because
    ''' C_Map.SelectGeoObjects puts its markers into it. The provider lists are loaded before a
    ''' provider is picked from the app settings, and the tooltip handler is attached last.
    ''' </summary>
    Private Sub InitGmap()
        goLogistik = New GMap.NET.WindowsForms.GMapOverlay("TA")
        Me.MapControl.Overlays.Add(goLogistik)
        ucMapTA.InitMapProvider(C_Map.GetGmapProviders())
        ucMapTA.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders())
        ucMapTA.SetMapAccessMode(LanviVo.C_Optionen.GetText(C_Map.C_GMAP_ACCESS_MODE))
        ucMapTA.SetMapProvider(C_AppSettings.GetAppSettings(Of String)(C_Map.C_GMAP_PROVIDER))
        MapControl.Position = C_Map.GetDefaultPosition()
        ucMapTA.IsTooltipVisible = C_Map.GetTooltipVisibility()
        AddHandler ucMapTA.Map_TooltipVisibilityChanged, AddressOf Map_TooltipVisibilityChanged
    End Sub

    ''' <summary>
    ''' The view adapts to the number of points C_Map returns for the ID. Several points are fitted
    ''' through a temporary route that is only used for zooming and never added to an overlay. One
    ''' point becomes the new centre. With no points, the view goes to the default position if the
    ''' overlay is empty, or zooms to all markers otherwise. For example, three points zoom to the
    ''' route's bounds.
    ''' </summary>
    Private Sub SelectGeoObject(strID As String)
        Dim lst As List(Of GMap.NET.PointLatLng) = C_Map.SelectGeoObjects(CInt(strID), goLogistik)

        Me.MapControl.Refresh()

        If lst.Count > 1 Then
            Dim objroute As New GMap.NET.WindowsForms.GMapRoute(lst, "helproute")
            Me.MapControl.ZoomAndCenterRoute(objroute)
        ElseIf lst.Count = 1 Then
            Me.MapControl.Position = lst(0)
        Else
            If goLogistik.Markers.Count = 0 Then
                Me.MapControl.Position = C_Map.GetDefaultPosition()
            Else
                Me.MapControl.ZoomAllGeoObjects()
            End If
        End If

    End Sub
#End Region


#Region "TAB Bilddateien"

    ''' <summary>
    ''' A True Tag on gvTransport suppresses map updates, and a Tag of Nothing counts as False. A
    ''' negative handle, meaning no data row, selects ID 0.
    ''' </summary>
    Private Sub gvTransport_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvTransport.FocusedRowChanged
        If Not If(gvTransport.Tag, False) = True Then
            If gvTransport.FocusedRowHandle < 0 Then
                SelectGeoObject(0)
            Else
                SelectGeoObject(gvTransport.GetDataRow(gvTransport.FocusedRowHandle)("ID").ToString)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Pictures are always loaded for the current ID_BereitsMeldung. pSelID only chooses which
    ''' picture row gets focus afterwards. Only the status and date columns stay visible, but the
    ''' hidden ID column is still used for the lookup below.
    ''' </summary>
    Private Sub RefreshBilder(pSelID As Integer)
        Dim strCol As String

        gcBilder.DataSource = C_Data.Table("midetor_BRIRIVO_JALVEVIA_PICTURE_SEL", New Microsoft.Data.SqlClient.SqlParameter() {
                                           C_Data.ParBindInt32("pID_KOPF", ID_BereitsMeldung),
                                           C_Data.ParBindNVarCh("pTABLE", 50, JalveviaType.Bereitstellungsmeldung.Table)})
        With gvBilder
            For i As Integer = 0 To .Columns.Count - 1

                strCol = .Columns(i).FieldName
                Select Case strCol

                    Case "STATUS_GER"
                        .Columns(i).Caption = CStr(ColString("2249"))
                    Case "DATUM_BILDER"
                        .Columns(i).Caption = CStr(ColString("2250"))
                        C_GridDX.gvColumnFormat(.Columns(i), "dd.MM.yyyy hh:mi:ss")
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        gvBilder.ClearGrouping()
        gcBilder.ForceInitialize()
        gvBilder.OptionsSelection.EnableAppearanceFocusedCell = False
        ' LocateByDisplayText returns Integer.MinValue when no row shows that ID, so focus only
        ' moves on a match. The handler is then called directly so the picture editor shows the
        ' located row.
        If pSelID <> enNullstellen Then
            Dim x As Integer = gvBilder.LocateByDisplayText(x, gvBilder.Columns("ID"), CStr(pSelID))
            If Not x = Integer.MinValue Then
                gvBilder.FocusedRowHandle = x
                gvBilder_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The picture editor is cleared when no data row has focus. Otherwise it gets the picture
    ''' bytes, and its Tag holds the stored file name. View mode is restored either way.
    ''' </summary>
    Private Sub gvBilder_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvBilder.FocusedRowChanged
        Dim odr As DataRow = gvBilder.GetDataRow(gvBilder.FocusedRowHandle)
        If gvBilder.FocusedRowHandle < 0 Then
            peBilder.Tag = ""
            peBilder.EditValue = Nothing
        Else
            peBilder.Tag = odr("BILD_NAME")
            peBilder.EditValue = odr("BILD")
        End If
        odr = Nothing
        EnableButtons(True)
    End Sub
#End Region

#Region "RibbonControl"

    ''' <summary>
    ''' Read-only forms only show a message. On the signature tab, editing is delegated to that
    ''' control. Elsewhere the form switches to edit mode and focus goes to the external number
    ''' field.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Ausrufungszeichen, "", "")
        Else
            If xtcTransAuft.SelectedTabPage Is xtpUnterschrift Then
                ucUnterschrift.ActionEdit()
            Else
                EnableButtons(False)
                ucControlsBM.uctNummerExtern.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' bolNewRec is captured first, because SaveData replaces ID_BereitsMeldung with the stored ID.
    ''' On the certificate tab only the certificate grid is saved, and then the JALVEVIA save runs
    ''' as well.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim bytTyp As Integer
        Dim bolNewRec As Boolean = ID_BereitsMeldung = enNullstellen

        Select Case xtcTransAuft.SelectedTabPage.Name
            Case xtpZert.Name
                If Not ucZert.SaveGrid Then Exit Sub
            Case Else

                Dim strActivPage As String = xtcTransAuft.SelectedTabPage.Name
                ' Each data page is selected before its CheckData call, so a failed check leaves
                ' the page with the error showing. The page that was active is only restored after
                ' both checks pass.
                xtcTransAuft.SelectedTabPage = xtpAbfrachtungsMeldung

                If Not ucControlsBM.CheckData() Then Exit Sub

                xtcTransAuft.SelectedTabPage = xtpFreidaten
                If Not ucControlsFrei.CheckData() Then Exit Sub

                For i = 0 To xtcTransAuft.TabPages.Count - 1
                    If xtcTransAuft.TabPages(i).Name = strActivPage Then
                        xtcTransAuft.SelectedTabPage = xtcTransAuft.TabPages(i)
                        Exit For
                    End If
                Next
                ' Every child control receives the new header ID before ucControlsFrei.SaveData,
                ' so the free data of a new record is stored under that header.
                ID_BereitsMeldung = ucControlsBM.SaveData()
                ucLogistikStatus.Id_Kopf = ID_BereitsMeldung
                ucControlsFrei.Id_Kopf = ID_BereitsMeldung
                ucEudrData.ModuleId = ID_BereitsMeldung
                ucZert.Id_Kopf = ID_BereitsMeldung
                ucUnterschrift.Id_Kopf = ID_BereitsMeldung
                ucControlsFrei.SaveData()
                Dim response As Integer = C_BririvoBereitstellung.CustPrufungOnSave(ID_BereitsMeldung)
                bolChange = True

                ' A result below 1 skips the JALVEVIA data save and the button reset. The form is only
                ' reloaded.
                If response < 1 Then
                    RefreshData()
                    Exit Sub
                End If

        End Select

        ' The type code passed to the JALVEVIA save is 10 for a record that was new before saving,
        ' 30 for a cancelled one, and 20 otherwise. For example, a new record saved from ID 0 gets
        ' 10.
        bytTyp = 20
        If bolNewRec Then
            bytTyp = 10
        Else
            If C_BririvoBereitstellung.IsStorniertBereitsmeldung(ID_BereitsMeldung) Then  'Storniert?
                bytTyp = 30
            Else
                bytTyp = 20
            End If
        End If

        C_BririvoBereitstellung.save_JALVEVIA_Data(Me, ID_BereitsMeldung, bytTyp)
        RefreshData()
        RefreshStatus()
        ucZert.RefreshGrid()
        ucUnterschrift.RefreshData(0)
        ' After a successful save the form returns to view mode. FormClosing and bbiSpeichernClose
        ' check this to detect that the save went through.
        EnableButtons(True)
        RefreshCaption()
    End Sub

    ''' <summary>
    ''' Leaving a row is allowed only while the close button is enabled.
    ''' </summary>
    Private Sub gvBelegKLR_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' In edit mode, closing asks Yes, No or Cancel. Yes runs the save, and if the save button is
    ''' still enabled afterwards the save did not finish, so closing is cancelled. No reverts an
    ''' existing record through bbiAbbrechen.
    ''' </summary>
    Private Sub F_BRIRIVO_BM_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MssgBox.Meldung("SI-GL-22", ucMssgBoxTyp.JaNeinAbbrechen, "", "")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    If ID_BereitsMeldung <> enNullstellen Then
                        bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The child controls are closed and the layout of both grids is stored. Only a non-modal
        ' form releases its lock, and only when it was editable, then reports the change flag and
        ' ID to the MDI parent.
        ucZert.Close()
        ucUnterschrift.Close()
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcTransport, ucEudrData.Grid})

        If Not bolModal Then
            If Not bolReadonly Then C_Lock.LockOff(CONST_LOCK_ID_BEREITSMELDUNG, ID_BereitsMeldung)
            C_MDI.MDIFormClose(Me.Handle, bolChange, ID_BereitsMeldung)
        End If
    End Sub

    ''' <summary>
    ''' A record that was never saved cannot be reloaded, so cancelling closes the form. An existing
    ''' record is reloaded, or only the certificate grid is reloaded when that tab is active.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        If ID_BereitsMeldung = enNullstellen Then
            EnableButtons(True)
            bbiClose.PerformClick()
        Else
            EnableButtons(True)
            If xtcTransAuft.SelectedTabPage.Name = xtpZert.Name Then
                ucZert.RefreshGrid()
            Else
                RefreshData()
            End If
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
    ''' <summary>
    ''' A new record opens directly in edit mode when editing is allowed.
    ''' </summary>
    Private Sub F_BRIRIVO_BM_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If ID_BereitsMeldung = enNullstellen AndAlso bbiBearbeiten.Enabled Then
            bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub bbiKoordinaten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKoordinaten.ItemClick
        ucControlsBM.ShowCoordinate()
    End Sub

    ''' <summary>
    ''' The form closes only if the edit button is enabled again after the save, which happens once
    ''' the save has finished. A failed check keeps the form open.
    ''' </summary>
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()

        If bbiBearbeiten.Enabled Then
            bbiClose.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' A customer contract must be chosen first. Its address type is read through the contract's
    ''' address link. A fixed dialog is then sized to the contract editor plus 30 pixels of height,
    ''' and it is shown only if Run on the editor returns True.
    ''' </summary>
    Private Sub bbiSollmengeLieferKunde_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSollmengeLieferKunde.ItemClick
        Dim uchh As ucVertragLiefer_edit
        Dim Frm As XtraForm
        Dim Ctrl As Control
        Dim Loc As Collection
        Dim bolEdit As Boolean
        Dim strVertragsTyp As String
        Dim StrWhere As String

        If ucControlsBM.uchVertragKunde.ValueID = "" Then
            C_MssgBox.Meldung("FE-G1-07", ucMssgBoxTyp.Ausrufungszeichen, "", "")
            Exit Sub
        End If

        Frm = New DevExpress.XtraEditors.XtraForm
        With Frm
            .StartPosition = FormStartPosition.CenterScreen
            .Icon = F_Rech.Icon
            .MinimizeBox = False
            .MaximizeBox = False
        End With
        StrWhere = "SELECT TYP FROM T_KAT_ADRESS LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" _
                            & " WHERE VERTRAG_KOPF.ID =" & CInt(ucControlsBM.uchVertragKunde.ValueID)
        strVertragsTyp = CStr(C_Data.Table(StrWhere).Rows(0)(0))

        uchh = New ucVertragLiefer_edit
        Frm.Controls.Add(uchh)

        Loc = C_Loc.LoadColString(0, "894", "")
        Frm.Text = CStr(Loc("894"))

        Ctrl = Frm.Controls(0)
        Frm.Width = Ctrl.Width
        Frm.Height = Ctrl.Height + 30
        Frm.MinimumSize = Frm.Size
        Frm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Ctrl.Dock = DockStyle.Fill
        Ctrl = Nothing

        bolEdit = uchh.Run(ucControlsBM.uchVertragKunde.ValueID, strVertragsTyp, False)

        If bolEdit Then
            Frm.ShowDialog()
        End If
        Frm.Dispose()
    End Sub

    ''' <summary>
    ''' Same dialog as for the customer contract, but for the contract in uchVertragKV.
    ''' </summary>
    Private Sub bbiSollmengeLiefer_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSollmengeLiefer.ItemClick
        Dim uchh As ucVertragLiefer_edit
        Dim Frm As XtraForm
        Dim Ctrl As Control
        Dim Loc As Collection
        Dim bolEdit As Boolean
        Dim strVertragsTyp As String
        Dim StrWhere As String


        If ucControlsBM.uchVertragKV.ValueID = "" Then
            C_MssgBox.Meldung("FE-G1-07", ucMssgBoxTyp.Ausrufungszeichen, "", "")
            Exit Sub
        End If
        Frm = New DevExpress.XtraEditors.XtraForm
        With Frm
            .StartPosition = FormStartPosition.CenterScreen
            .Icon = F_Rech.Icon
            .MinimizeBox = False
            .MaximizeBox = False
        End With

        StrWhere = "SELECT TYP FROM T_KAT_ADRESS LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" _
                            & " WHERE VERTRAG_KOPF.ID =" & CInt(ucControlsBM.uchVertragKV.ValueID)
        strVertragsTyp = CStr(C_Data.Table(StrWhere).Rows(0)(0))


        uchh = New ucVertragLiefer_edit
        Frm.Controls.Add(uchh)
        Loc = C_Loc.LoadColString(0, "894", "")
        Frm.Text = CStr(Loc("894"))

        Ctrl = Frm.Controls(0)
        Frm.Width = Ctrl.Width
        Frm.Height = Ctrl.Height + 30
        Frm.MinimumSize = Frm.Size
        Frm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Ctrl.Dock = DockStyle.Fill
        Ctrl = Nothing

        bolEdit = uchh.Run(ucControlsBM.uchVertragKV.ValueID, strVertragsTyp, False)

        If bolEdit Then
            Frm.ShowDialog()
        End If
        Frm.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the detail information for this record under the key BEREITSMELDUNG and disposes the
    ''' form after Run returns.
    ''' </summary>
    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim objForm As F_DetailInfo

        objForm = New F_DetailInfo
        objForm.Run(ID_BereitsMeldung, "BEREITSMELDUNG")
        objForm.Dispose()
    End Sub

    ''' <summary>
    ''' With no transport order a message is shown. A single order opens directly. With several, a
    ''' grid picker starts from 0, and if it is cancelled nothing opens.
    ''' </summary>
    Private Sub bbiTransportauftrag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiTransportauftrag.ItemClick
        Dim dt As DataTable
        Dim intId_Transportauftrag As Integer
        Dim strWhere As String
        Dim strVal As String

        dt = C_Data.Table("SELECT ID FROM TRANSPORTAUFTRAG WHERE ID_BEREITSMELDUNG = " & CStr(ID_BereitsMeldung))
        If dt.Rows.Count = 0 Then
            C_MssgBox.ucMssgBox("Keine Transportaufträge.$", ucMssgBoxTyp.Ausrufungszeichen, "", "")
        Else
            If dt.Rows.Count = 1 Then
                intId_Transportauftrag = CInt(dt.Rows(0)("ID"))
            Else
                strWhere = "SELECT ID,NUMMER AS 'Transportauftrag' FROM TRANSPORTAUFTRAG WHERE ID_BEREITSMELDUNG = " & CStr(ID_BereitsMeldung)
                strVal = CStr(intId_Transportauftrag)
                If Not C_Position.GridHelp(Me, bbiTransportauftrag.Caption, strVal, strWhere) Then Exit Sub
                intId_Transportauftrag = CInt(strVal)
            End If

            dt = Nothing
            Dim objForm As Object = Me
            RunF_BRIRIVO_TA(objForm, intId_Transportauftrag, "TRANS_AUF")
        End If
    End Sub

    ''' <summary>
    ''' A supplier is required. The address form opens in new mode for that supplier. The ID text is
    ''' prefixed with the zero constant before conversion, so "125" becomes "0125", which converts
    ''' to 125.
    ''' </summary>
    Private Sub bbiNeuAbfOrt_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeuAbfOrt.ItemClick

        If ucControlsBM.uchLieferant.ValueID = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & ucControlsBM.uchLieferant.ValueCaption & "}", ucMssgBoxTyp.Ausrufungszeichen, "", "")
        Else
            C_Adr.RunAdrFormTab(Me, CInt(enNullstellen & ucControlsBM.uchLieferant.ValueID), C_Rights.IsNodeReadOnly("ADR"), "Lager", enNullstellen, "NEW")
        End If
    End Sub

    ''' <summary>
    ''' The check item has already toggled when this runs. A negative result from the custom check
    ''' flips it back and writes nothing. Checking stores the current user and server time, runs the
    ''' release follow-up, and reloads. Unchecking clears both fields without reloading.
    ''' </summary>
    Private Sub bciFreigaben_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciFreigaben.ItemClick
        Dim response = C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(ID_BereitsMeldung, "BEREITSMELDUNG", "FREIGABE")
        If response < 0 Then
            bciFreigaben.Checked = Not bciFreigaben.Checked
            Exit Sub
        End If
        If bciFreigaben.Checked Then
            C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET ID_USERS_FREIGABE = " & C_SharedData.ID_User & ", DATUM_FREIGABE = GETDATE() WHERE ID = " & ID_BereitsMeldung)
            C_BririvoBereitstellung.OnFreigabe(ID_BereitsMeldung)
            RefreshData()
        Else
            C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET ID_USERS_FREIGABE = NULL, DATUM_FREIGABE = NULL WHERE ID = " & ID_BereitsMeldung)
        End If

    End Sub
    ''' <summary>
    ''' Same toggle rule as the release item, here for the closed user and date. No reload follows
    ''' in either direction.
    ''' </summary>
    Private Sub BciAbgeschlossen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciAbgeschlossen.ItemClick
        Dim response = C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(ID_BereitsMeldung, "BEREITSMELDUNG", "ABGESCHLOSSEN")
        If response < 0 Then
            bciAbgeschlossen.Checked = Not bciAbgeschlossen.Checked
            Exit Sub
        End If
        If bciAbgeschlossen.Checked Then
            C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET ID_USERS_ABGESCHLOSSEN = " & C_SharedData.ID_User &
                              ", DATUM_ABGESCHLOSSEN = GETDATE() WHERE ID = " & ID_BereitsMeldung)
        Else
            C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET ID_USERS_ABGESCHLOSSEN = NULL, DATUM_ABGESCHLOSSEN = NULL WHERE ID = " & ID_BereitsMeldung)
        End If
    End Sub
#End Region


    ''' <summary>
    ''' The current mode is re-applied after a page change. In edit mode, False is passed, so an
    ''' open edit stays open on the new page.
    ''' </summary>
    Private Sub xtcTransAuft_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcTransAuft.SelectedPageChanged
        EnableButtons(Not bbiSpeichern.Enabled)
    End Sub

#Region "Reports"

    ''' <summary>
    ''' An empty Tag means no template was chosen, so an empty path is passed to DruckBM. A template
    ''' file that no longer exists stops printing with a message. The produced file is opened only
    ''' if it exists, and any error while opening it is shown with the exception text.
    ''' </summary>
    Private Sub bbiDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDruck.ItemClick
        Dim strLFN As String = ""
        Dim strFileRep As String

        If bbiDruck.Tag <> "" Then
            If New FileInfo(CStr(bbiDruck.Tag)).Exists Then
                strLFN = CStr(bbiDruck.Tag)
            Else
                C_MssgBox.Meldung("FE-GL-25 {" & CStr(bbiDruck.Tag) & "}{" & bbiDruck.Caption & "}", ucMssgBoxTyp.Ausrufungszeichen, "", "")
                Exit Sub
            End If
        End If
        strFileRep = C_BririvoBereitstellung.DruckBM(ID_BereitsMeldung, strLFN)
        If System.IO.File.Exists(strFileRep) Then
            Try
                C_PrintXtra.OpenFile(strFileRep)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-66{" & strFileRep & "}{" & vbNewLine & ex.ToString & "}", ucMssgBoxTyp.Ausrufungszeichen, "", "")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' An existing file in the item's Tag is used as the template. The default preview button uses
    ''' an empty template, and any other item passes its Tag text. The report list is rebuilt after
    ''' the preview dialog closes.
    ''' </summary>
    Private Sub bbiRepPreview_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim report As New DevExpress.XtraReports.UI.XtraReport

        Dim reportSource As New C_JALVEVIA_SIN
        If Not e.Item.Tag Is Nothing AndAlso File.Exists(CStr(e.Item.Tag)) Then
            report = reportSource.GenerateReport(ID_BereitsMeldung, e.Item.Tag)
        ElseIf e.Item.Name = Me.bbiReportPreview.Name Then
            report = reportSource.GenerateReport(ID_BereitsMeldung, "")
        Else
            report = reportSource.GenerateReport(ID_BereitsMeldung, e.Item.Tag.ToString)
        End If
        With New F_R_PrintRibb()
            .PrintReport(report)
            .ShowDialog()
            .Dispose()
        End With
        InitReportsList()
    End Sub

    ''' <summary>
    ''' When called without event arguments, the item is read late-bound from sender. The selected
    ''' template's caption, path and name are copied onto the sub-menu item, and the path is handed
    ''' to bbiDruck for printing.
    ''' </summary>
    Private Sub RepTemplate_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If
        bbiDruck.Tag = bsiRepTemplate.Tag
    End Sub

#End Region

End Class
