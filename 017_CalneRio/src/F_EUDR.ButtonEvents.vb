' Loads and shows one EUDR header record: its producer grid, a GMap.NET map of the producers' geo
' objects, and the ribbon actions for editing, saving, status flags, export and reports.
' RefreshProducent reloads the grid for IdKopf and passes the new rows to RefreshMapData, which
' fetches map data and hands it to RefreshGmap for drawing. The form-level fields IdKopf,
' isNewMode, isChange, mapData and olPOI carry state between the handlers. On closing, unsaved
' edits are resolved first, and then the embedded data controls are closed and the MDI parent is
' told whether anything changed.
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports MidetorNGrep
Imports CylaRa

Partial Public Class F_EUDR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Methodem"

    ''' <summary>
    ''' Reloads the producers of header IdKopf and refocuses a row. A negative pSelID keeps the
    ''' currently focused producer, zero skips locating a row, and a positive value is the producer
    ''' ID to focus.
    ''' </summary>
    Private Sub RefreshProducent(pSelID As Integer)
        Dim position As Integer

        mapData = New DataTable

        If pSelID < 0 Then 'aktuelle Zeile aktualisieren
            If gvProducent.FocusedRowHandle >= 0 Then
                ' Prefixing "0" lets an empty ID convert to 0 and leaves real IDs unchanged, so
                ' "0" & "15" gives "015", which converts to 15.
                pSelID = "0" & gvProducent.GetDataRow(gvProducent.FocusedRowHandle).Item("ID").ToString
            Else
                If gvProducent.DataRowCount = 0 Then
                    ' With an empty grid there is no row to focus, so the focus handler is run
                    ' directly to update the dependent controls.
                    gvProducent_FocusedRowChanged(gvProducent, Nothing)
                End If
            End If
        End If

        Dim dt As DataTable = C_DATA.Table("midetor_EUDR_PRODUKT_PRODUZENT_SEL",
                                           C_DATA.ParBindInt32("pID_EUDR_KOPF", IdKopf))
        ' Tag is False only while the data source is being replaced, so other code reading it can
        ' tell when the rows are being rebound.
        gvProducent.Tag = False
        gcProducent.DataSource = dt
        gvProducent.Tag = True

        ' Known fields get localized captions, and every other column is hidden and removed from
        ' the column chooser.
        With gvProducent
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "NAME" : .Columns(i).Caption = ColString("4618")
                    Case "T_NATIONEN_KURZ_NATIO" : .Columns(i).Caption = ColString("4455")
                    Case "BESCHREIBUNG" : .Columns(i).Caption = ColString("4619")
                    Case "NHM_NUMMER" : .Columns(i).Caption = ColString("4620")
                    Case "PRODUKT_BESCHREIBUNG" : .Columns(i).Caption = ColString("4997") & " " & ColString("4619")
                    Case "MASSE_KG" : .Columns(i).Caption = ColString("4621")
                    Case "MASSE_FM" : .Columns(i).Caption = ColString("4622")
                    Case Else
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        gcProducent.ForceInitialize()
        gvProducent.OptionsSelection.EnableAppearanceFocusedCell = False

        ' The map is rebuilt from the same table the grid now shows.
        RefreshMapData(dt)


        Dim bolRefresh As Boolean = False
        If pSelID <> 0 Then
            ' Returns Integer.MinValue when no row shows that ID. In that case focus is left alone
            ' and the handler call below still runs.
            position = gvProducent.LocateByDisplayText(position, gvProducent.Columns("ID"), pSelID)
            If position <> Integer.MinValue Then
                ' Setting FocusedRowHandle to a different row raises the focus-changed event
                ' itself. An explicit call is made only when focus did not move, so the handler
                ' runs exactly once.
                bolRefresh = gvProducent.FocusedRowHandle <> position
                gvProducent.FocusedRowHandle = position
            End If
        End If

        If Not bolRefresh Then
            gvProducent_FocusedRowChanged(gvProducent, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Joins the producer IDs into a comma list, so rows 3, 7 and 12 give "3,7,12" and an empty
    ''' table gives "". It then fetches the geo data for that list into mapData.
    ''' </summary>
    Private Sub RefreshMapData(dtProducent As DataTable)
        olPOI.Clear()
        Dim strID As String = ""


        For i As Integer = 0 To dtProducent.Rows.Count - 1
            strID &= If(strID = "", "", ",") & dtProducent.Rows(i).Item("ID").ToString
        Next
        mapData = C_EUDR.getMapDatasource(strID)

        RefreshGmap()
    End Sub

    ''' <summary>
    ''' Draws only those mapData rows whose ID belongs to a data row currently in the producer grid.
    ''' </summary>
    Private Sub RefreshGmap()

        olPOI.Clear()


        Dim allID As New List(Of Integer)
        For i As Integer = 0 To gvProducent.DataRowCount - 1
            allID.Add(gvProducent.GetDataRow(i).Item("ID").ToString)
        Next

        ' The empty clone is kept when nothing matches, because CopyToDataTable throws on an empty
        ' sequence.
        Dim dt As DataTable = mapData.Clone()
        Dim filteredRows As List(Of DataRow) = mapData.AsEnumerable().Where(Function(row) allID.Contains(row.Field(Of Integer)("ID"))).Select(Function(row) row).ToList()
        If filteredRows.Count > 0 Then
            dt = filteredRows.CopyToDataTable()
        End If
        C_Map.AddGeoObjects(dt, olPOI)
        ' Zooms to fit only when at least one marker, polygon or route was added.
        If olPOI.Markers.Count > 0 Or olPOI.Polygons.Count > 0 Or olPOI.Routes.Count > 0 Then
            MapControl.ZoomAllGeoObjects()
        End If
    End Sub

    ''' <summary>
    ''' Leaves olPOI as the map's only overlay and applies the provider stored on the current user's
    ''' record. An empty provider name is used when no user row exists.
    ''' </summary>
    Private Sub InitGMap()

        MapControl.Overlays.Clear()
        MapControl.Overlays.Add(olPOI)

        Dim strProvider As String = ""
        Dim dt As DataTable = C_Data.Table("midetor_USERS_SEL", C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
        If dt.Rows.Count <> 0 Then
            strProvider = dt.Rows(0).Item("GMAP_PROVIDER").ToString
        End If
        dt = Nothing

        ucMap.InitMapProvider(C_Map.GetGmapProviders())
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders())
        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(strProvider)
        MapControl.Position = C_Map.GetDefaultPosition
        MapControl.CanDragMap = True
        ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility()

        ' Later changes to tooltip visibility or map provider are stored through C_Map, so they
        ' carry over to the next time the map is opened.
        AddHandler ucMap.Map_TooltipVisibilityChanged, Sub() C_Map.SetTooltipVisibility(ucMap.IsTooltipVisible)
        AddHandler ucMap.Map_ProviderChanged, AddressOf C_Map.SetUserMapProvider
    End Sub

#End Region


    ''' <summary>
    ''' A new record opens straight into edit mode by simulating the edit button.
    ''' </summary>
    Private Sub F_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If isNewMode Then
            bbiBearbeiten.PerformClick()
        Else
            Me.Focus()
        End If
    End Sub

    ''' <summary>
    ''' An enabled save button means there are pending edits. The user can save, discard or abort
    ''' closing.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim ret As Object

        If bbiSpeichern.Enabled Then
            ret = c_MsgboxMeldung.Show("SI-GL-22")
            Select Case ret
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If the save button is still enabled after the save attempt, the save is
                    ' treated as failed and closing is cancelled.
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If

                Case MsgBoxResult.No
                    ' The discard path runs the cancel button only when a header ID exists. For a
                    ' new record, that path deletes the record.
                    If IdKopf <> 0 Then
                        bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ExecuteCustomAddon("CLOSE")

        ucEudrKopf.Close()
        ucDataAdr.Close()
        ucDataVertrag.Close()
        ucDataBM.Close()
        ucDataHab.Close()
        ucDataAuftrag.Close()
        ucDataCIM.Close()
        ucDataBririvoBM.Close()
        ucDataBririvoALB.Close()
        ucDataBririvoTA.Close()
        ucDataBririvoLI.Close()
        ucDataBririvoAN.Close()
        C_Position.SaveFormDX(Me, gcProducent)
        ' Passes isChange and IdKopf so the MDI parent can react to changes made here.
        c_mdi.MDIFormClose(Me.Handle, isChange, IdKopf)
    End Sub

#Region "Button Events"

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs)
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25")
        Else
            EnableButtons(False)

        End If
    End Sub

    ''' <summary>
    ''' A read-only form only shows a message. Otherwise the custom add-on is notified, the buttons
    ''' switch to edit state and the header control enters edit mode.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25")
        Else
            ExecuteCustomAddon("EDIT")
            EnableButtons(False)

            ucEudrKopf.ActionEdit(False)

        End If
    End Sub

    ''' <summary>
    ''' ActionSave returns the saved header ID, or 0 on failure. Only a non-zero ID ends new mode,
    ''' adopts the ID, reloads the producers without selecting one and marks the form as changed.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim tmpID As Integer = 0

        tmpID = ucEudrKopf.ActionSave()
        If tmpID <> 0 Then
            isNewMode = False
            IdKopf = tmpID
            EnableButtons()
            RefreshProducent(0)
            isChange = True
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Cancelling a new record deletes it from the database and closes the form. If the delete
        ' fails, nothing happens and the form stays open.
        If isNewMode Then 'neuer Datensatz abbrechen
            If C_EUDR.Delete(IdKopf) Then 'ensprechende Datensatz Löschen
                IdKopf = 0
                EnableButtons()
                Close()
            Else 'Fehler. Beim Löschen ist Fehler aufgetreten.
            End If
        Else 'bestehende Datensatz
            ucEudrKopf.ActionEditCancel()
            EnableButtons()
        End If
    End Sub

    ''' <summary>
    ''' Returns the header control's grid whichever tab is selected, so export and print preview
    ''' always act on that grid.
    ''' </summary>
    Private Function getGridControl() As GridControl
        Dim tab As String = xtcMain.SelectedTabPage.Name
        Return ucEudrKopf.Grid
    End Function

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles _
                bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick,
                bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick,
                bbiExportToPDF.ItemClick

        Dim actcontrol As GridControl = getGridControl()
        If actcontrol IsNot Nothing Then
            Dim actmainview As GridView = actcontrol.MainView
            ' e.Item tells the shared export routine which export button was pressed.
            c_grid.Export(actcontrol, actmainview, e.Item)
        End If


    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(getGridControl(), Me.Text & "      " & xtcMain.SelectedTabPage.Text)
    End Sub

    ''' <summary>
    ''' Clicking the tab control while saving is disabled makes the ribbon buttons refresh their
    ''' state.
    ''' </summary>
    Public Sub xtcAdr_Click(sender As Object, e As EventArgs) Handles xtcMain.Click
        If bbiSpeichern.Enabled = False Then
            EnableButtons()
        End If
    End Sub

    Private Sub xtcMain_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcMain.SelectedPageChanged
        If e.Page IsNot Nothing Then
            ' Switching to the map tab fits the view to all drawn geo objects again.
            If e.Page.Name = xtpMap.Name Then
                MapControl.ZoomAllGeoObjects()
            End If

        End If
    End Sub

    Private Sub RefreshCaption()
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        If bbiExport.Visibility = BarItemVisibility.Always Then
            pmExport.ShowPopup(MousePosition)
        End If

    End Sub


    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim frm As New F_DetailInfo

        frm.Run(IdKopf, "EUDR_KOPF")
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Tag is "CLOSE" only during the save call, so the save path can tell it came from
    ''' save-and-close. The form then closes only if bbiBearbeitenEnabled returns True.
    ''' </summary>
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichernClose.Tag = "CLOSE"
        bbiSpeichern.PerformClick()
        bbiSpeichernClose.Tag = ""
        If bbiBearbeitenEnabled() Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiListViewSpalten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiListViewSpalten.ItemClick
        ' Picks the data control that matches the selected tab. Tabs not listed here do nothing.
        Select Case xtcMain.SelectedTabPage.Name
            Case xtpADR.Name : ucDataAdr.ShowColumns()
            Case xtpVertrag.Name : ucDataVertrag.ShowColumns()
            Case xtpBM.Name : ucDataBM.ShowColumns()
            Case xtpHAB.Name : ucDataHab.ShowColumns()
            Case xtpAuftrag.Name : ucDataAuftrag.ShowColumns()
            Case xtpCIM.Name : ucDataCIM.ShowColumns()
            Case xtpBRIRIVO_ALB.Name : ucDataBririvoALB.ShowColumns()
            Case xtpBRIRIVO_BM.Name : ucDataBririvoBM.ShowColumns()
            Case xtpBRIRIVO_TA.Name : ucDataBririvoTA.ShowColumns()
            Case xtpBRIRIVO_LN.Name : ucDataBririvoLI.ShowColumns()
            Case xtpBRIRIVO_AN.Name : ucDataBririvoAN.ShowColumns()
        End Select

    End Sub

    ''' <summary>
    ''' The flag handlers write the checkbox state to the database at once, without waiting for
    ''' Save. They set isChange so the parent is notified when the form closes.
    ''' </summary>
    Private Sub bciFreigaben_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciFreigaben.ItemClick
        C_EUDR.SetFreigabe(IdKopf, bciFreigaben.Checked)
        isChange = True
    End Sub

    Private Sub bciGesperrt_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciGesperrt.ItemClick
        C_EUDR.SetGessperrt(IdKopf, bciGesperrt.Checked)
        isChange = True

        EnableButtons()
    End Sub

    Private Sub bciAbgeschlossen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciAbgeschlossen.ItemClick
        C_EUDR.SetAbgeschlossen(IdKopf, bciAbgeschlossen.Checked)
        isChange = True
    End Sub

    ''' <summary>
    ''' bbiDruck.Tag holds the template path chosen in RepTemplate_Changed. An empty Tag passes ""
    ''' to DruckReport, while a path to a missing file shows a message and stops.
    ''' </summary>
    Private Sub bbiDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDruck.ItemClick
        Dim strRepPath As String = ""

        If bbiDruck.Tag <> "" Then
            If (New FileInfo(CStr(bbiDruck.Tag))).Exists Then
                strRepPath = CStr(bbiDruck.Tag)
            Else
                C_MssgBox.Meldung("FE-GL-25 {" & bbiDruck.Tag & "}{" & bbiDruck.Caption & "}")
                Exit Sub
            End If
        End If

        Dim strFile As String = C_EUDR.DruckReport(IdKopf, strRepPath)

        ' The generated file is opened only if it exists. Any error while opening it is shown
        ' together with the file name.
        If File.Exists(strFile) Then
            Try
                C_PrintXtra.OpenFile(strFile)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-66{" & strFile & "}{" & vbCrLf & ex.ToString & "}")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' An existing template file in the item's Tag is used first, the plain preview item uses "",
    ''' and any other item passes its Tag text. The report list is rebuilt after the preview dialog
    ''' closes.
    ''' </summary>
    Private Sub bbiRepPreview_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim rp As New XtraReport

        If e.Item.Tag IsNot Nothing AndAlso (File.Exists(CStr(e.Item.Tag))) Then
            rp = C_EUDR.GenerateReport(IdKopf, e.Item.Tag)
        ElseIf e.Item.Name = bbiReportPreview.Name Then
            rp = C_EUDR.GenerateReport(IdKopf, "")
        Else
            rp = C_EUDR.GenerateReport(IdKopf, e.Item.Tag.ToString)
        End If

        Dim frm As New F_R_PrintRibb

        frm.PrintReport(rp)
        frm.ShowDialog()
        frm.Dispose()

        InitReportsList()
    End Sub

    Private Sub RepTemplate_Changed(sender As Object, e As ItemClickEventArgs)
        ' With no event args, sender is read late-bound as something that exposes an Item. This
        ' lets the method be called directly as well as from a click.
        If e Is Nothing Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else

            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name

        End If
        ' Copying the Tag to bbiDruck makes the next print use the newly selected template.
        bbiDruck.Tag = bsiRepTemplate.Tag
    End Sub

#End Region

End Class
