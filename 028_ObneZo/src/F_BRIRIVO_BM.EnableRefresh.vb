' Switches the bill-of-lading form between browsing and editing and reloads its data.
' EnableButtons takes True for browsing and False for editing, and sets the ribbon buttons, tab
' pages and child controls from that flag, the read-only flag and the selected tab. RefreshData
' reads the header row from ucControlsBM, sets the status check items from its date columns, loads
' the free data for the same ID and then the transport orders. RefreshTransportAufrag fills the
' transport grid from a stored procedure and puts the same rows on the map overlay.
Imports DevExpress.Utils.Menu
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.ToolTips
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports CalneRio

Partial Public Class F_BRIRIVO_BM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        Me.ucControlsBM.EnableButtons(pValue)
        Me.ucControlsFrei.EnableButtons(pValue)
        Me.ucZert.EnableButtons(pValue)
        Me.ucUnterschrift.EnableButtons(pValue)
        ' Edit is allowed only while browsing, when the form is not read-only, and only on the
        ' header, free data, certificate or signature tab. The cancel, send, template and document
        ' items below copy this result, so this line must run before them.
        bbiBearbeiten.Enabled = pValue And Not bolReadonly And (xtcTransAuft.SelectedTabPage.Name = xtpAbfrachtungsMeldung.Name Or xtcTransAuft.SelectedTabPage.Name = xtpFreidaten.Name Or xtcTransAuft.SelectedTabPage.Name = xtpZert.Name Or xtcTransAuft.SelectedTabPage.Name = xtpUnterschrift.Name)
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiClose.Enabled = pValue
        bbiStorno.Enabled = bbiBearbeiten.Enabled
        bbiSenden.Enabled = bbiBearbeiten.Enabled
        bbiCreateVorlage.Enabled = bbiBearbeiten.Enabled
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiReportPreview.Enabled = pValue
        bbiDruck.Enabled = pValue
        ' Picture export also needs a focused picture row, because handle values below zero mean
        ' no row is focused.
        bbiBildExport.Enabled = (pValue) AndAlso Not (gvBilder.FocusedRowHandle < 0)

        ' The EUDR items also need an uncancelled record and an ID_BereitsMeldung that differs
        ' from Nothing.
        bbiEUDR_New.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And ID_BereitsMeldung <> Nothing
        bbiEUDR_Add.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And ID_BereitsMeldung <> Nothing
        bbiEUDR_Del.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And ID_BereitsMeldung <> Nothing


        rpgDokumenten.Visible = (xtcTransAuft.SelectedTabPage.Name = xtpAbfrachtungsMeldung.Name)
        bbiDocNeu.Enabled = bbiBearbeiten.Enabled
        bbiDocOpen.Enabled = pValue
        bbiDocLoschen.Enabled = bbiBearbeiten.Enabled

        ucEudrData.EnableButtons(pValue)

        ucLogistikStatus.EnableButtons(pValue)

        ' Every page except the selected one gets the flag, so while editing the user stays on the
        ' current page and cannot switch away.
        For i As Integer = 0 To xtcTransAuft.TabPages.Count - 1
            If xtcTransAuft.SelectedTabPageIndex <> i Then
                xtcTransAuft.TabPages(i).PageEnabled = pValue
            End If
        Next

        ' Links the header and free data pages: if either one is enabled, both are. For example,
        ' when editing on the free data tab, the loop disables the header page. The second check
        ' then enables it again, so the two pages stay switchable.
        If xtpAbfrachtungsMeldung.PageEnabled Then
            xtpFreidaten.PageEnabled = True
        End If
        If xtpFreidaten.PageEnabled Then
            xtpAbfrachtungsMeldung.PageEnabled = True
        End If

        ' Resets each button, sub-menu and check item in the special actions group to visible, and
        ' enables it only while browsing. Items of other types are left alone. The Select Case
        ' further down hides some of them again.
        For i As Integer = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
            If TypeOf rpgSpecialAktionen.ItemLinks(i).Item Is DevExpress.XtraBars.BarButtonItem Then

                CType(rpgSpecialAktionen.ItemLinks(i).Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                CType(rpgSpecialAktionen.ItemLinks(i).Item, DevExpress.XtraBars.BarButtonItem).Enabled = pValue

            ElseIf TypeOf rpgSpecialAktionen.ItemLinks(i).Item Is DevExpress.XtraBars.BarSubItem Then

                CType(rpgSpecialAktionen.ItemLinks(i).Item, DevExpress.XtraBars.BarSubItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                CType(rpgSpecialAktionen.ItemLinks(i).Item, DevExpress.XtraBars.BarSubItem).Enabled = pValue

            ElseIf TypeOf rpgSpecialAktionen.ItemLinks(i).Item Is DevExpress.XtraBars.BarCheckItem Then

                CType(rpgSpecialAktionen.ItemLinks(i).Item, DevExpress.XtraBars.BarCheckItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                CType(rpgSpecialAktionen.ItemLinks(i).Item, DevExpress.XtraBars.BarCheckItem).Enabled = pValue

            End If
        Next

        ' Set after the loop so that it overrides any enabled state the loop gave it. The
        ' cancelled flag is never edited by hand here.
        bciStorniert.Enabled = False

        rpgAktionen.Visible = (xtcTransAuft.SelectedTabPage.Name = xtpAbfrachtungsMeldung.Name Or xtcTransAuft.SelectedTabPage.Name = xtpFreidaten.Name Or xtcTransAuft.SelectedTabPage.Name = xtpZert.Name Or xtcTransAuft.SelectedTabPage.Name = xtpUnterschrift.Name)
        rpgSpecialAktionen.Visible = (xtcTransAuft.SelectedTabPage.Name = xtpAbfrachtungsMeldung.Name Or xtcTransAuft.SelectedTabPage.Name = xtpBilder.Name)
        ' Save, Save-and-close and Cancel are hidden only on the signature tab, whose editing the
        ' signature control handles.
        bbiSpeichern.Visibility = If(xtcTransAuft.SelectedTabPage.Name = xtpUnterschrift.Name, DevExpress.XtraBars.BarItemVisibility.Never, DevExpress.XtraBars.BarItemVisibility.Always)
        bbiSpeichernClose.Visibility = bbiSpeichern.Visibility
        bbiAbbrechen.Visibility = bbiSpeichern.Visibility

        ' For the pictures tab, this hides the order, quantity, status and dispatch items that the
        ' loop made visible; for the header and free data tabs, the picture export.
        Select Case xtcTransAuft.SelectedTabPage.Name
            Case xtpBilder.Name
                bbiTransportauftrag.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bbiNeuAbfOrt.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bbiSollmengeLiefer.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bbiSollmengeLieferKunde.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bbiTransportauftrag.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bciStorniert.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bciFreigaben.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bciAbgeschlossen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bbiStorno.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bbiSenden.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bbiCreateVorlage.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

            Case xtpAbfrachtungsMeldung.Name, xtpFreidaten.Name
                bbiBildExport.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End Select

        ' The EUDR ribbon group is shown only on the EUDR tab.
        rpgEUDR.Visible = (xtcTransAuft.SelectedTabPage.Name = xtpEUDR.Name)

    End Sub

    ''' <summary>
    ''' Passes the value call on to the header control.
    ''' </summary>
    Public Sub ValueData()
        Me.ucControlsBM.ValueData()
    End Sub

    Private Sub RefreshData()
        'als erstes die Kopfdate der Bereitsmeldung holen

        Dim _rowBM As DataRow = Me.ucControlsBM.RefreshData

        'Checks setzen mit Dateninhalt
        bolLoad = True
        ' Each check item is ticked when its date column holds a value. bolLoad is True only while
        ' these three items are being set from the row.
        bciFreigaben.Checked = Not IsDBNull(_rowBM.Item("DATUM_FREIGABE"))

        bciStorniert.Checked = Not IsDBNull(_rowBM.Item("DATUM_STORNO"))
        bciAbgeschlossen.Checked = Not IsDBNull(_rowBM.Item("DATUM_ABGESCHLOSSEN"))
        bolLoad = False

        'Die Freidaten durchladen
        Me.ucControlsFrei.Id_Kopf = Me.ID_BereitsMeldung
        Me.ucControlsFrei.RefreshData()

        RefreshTransportAufrag()
    End Sub

    Private Sub RefreshStatus()
        ' Reloads the logistics status grid.
        Me.ucLogistikStatus.RefreshGrid()
    End Sub

    Private Sub RefreshTransportAufrag()
        Dim _sql As String = "midetor_BRIRIVO_BEREITSMELDUNG_TRANSPORTAUFTRAG_SEL"
        ' The stored procedure takes one Int32 parameter, the current bill-of-lading ID.
        Dim _params As SqlParameter() = {DorlaVex.C_Data.ParBindInt32("pID_BEREITSMELDUNG", ID_BereitsMeldung)}
        Dim _dt As DataTable = DorlaVex.C_Data.Table(_sql, _params)
        ' The view's Tag is True only while the new data source is being bound, then it is reset
        ' to False.
        gvTransport.Tag = True
        Me.gcTransport.DataSource = _dt
        gvTransport.Tag = False
        gvTransport.ClearGrouping()
        gcTransport.ForceInitialize()
        gvTransport.OptionsSelection.EnableAppearanceFocusedCell = False
        ' The same table that feeds the grid also feeds the goLogistik map overlay, so the grid
        ' and the map show the same rows.
        Call CalneRio.C_Map.AddGeoObjects(_dt, goLogistik)

        ' Highlights the map object for the focused row's ID. When no row is focused, for example
        ' because the table is empty, 0 is passed instead.
        If gvTransport.FocusedRowHandle >= 0 Then
            SelectGeoObject(gvTransport.GetDataRow(gvTransport.FocusedRowHandle)("ID").ToString)
        Else
            SelectGeoObject(0)
        End If

    End Sub

End Class
