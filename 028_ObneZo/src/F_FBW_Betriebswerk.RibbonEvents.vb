' Ribbon and map event handlers for the F_FBW_Betriebswerk form: report preview, map snapshots,
' grid export and print, map toggles and zoom, and tree-to-map selection. Report and export
' actions first resolve a target (a template from an item Tag, or a grid chosen through
' AuswahlGrid) and then hand it to shared helpers. The tree list tlQuasator and the goWO overlay
' drive each other: focusing a node reloads the data and zooms the map, and clicking a polygon
' focuses the matching node. The bolLoad flag suppresses that map and data work during loading.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTab
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports Microsoft.Data.SqlClient
Imports MidetorAI
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports ZenroRa
Imports MidetorLocCore
Imports CalneRio
Imports JaldeRio
Imports MidetorNGrep
Imports CylaRa
Partial Public Class F_FBW_Betriebswerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Variables"
#End Region

    ''' <summary>
    ''' Picks the report template from the clicked item, shows the generated report in a modal print
    ''' dialog, and then rebuilds the report list once the dialog has been closed and disposed.
    ''' </summary>
    Private Sub bbiRepPreview_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim rep As XtraReport                 'additional Report
        Dim RepName As String
        Dim BI As BarItem

        ' A Tag that names an existing file is passed to GenerateReport as the template path.
        If e.Item.Tag IsNot Nothing AndAlso File.Exists(CStr(e.Item.Tag)) Then
            Dim lVal As Object
            BI = CType(e.Item, BarItem)
            RepName = CStr(BI.Tag)
            lVal = GenerateReport(IdFBW_Kopf, uchQuasator.ValueID, RepName)
            BI.Tag = RepName
            rep = CType(lVal, XtraReport)
        Else
            ' The standard preview button without such a file falls back to an empty template
            ' name.
            If e.Item.Name = bbiReportPreview.Name Then
                Dim lVal As Object
                lVal = GenerateReport(IdFBW_Kopf, uchQuasator.ValueID, "")
                rep = CType(lVal, XtraReport)
            Else
                ' Any other item must carry a Tag; its text is passed on as the template name even
                ' when no file of that name exists.
                Dim lvalstr As String
                lvalstr = e.Item.Tag.ToString
                rep = GenerateReport(IdFBW_Kopf, uchQuasator.ValueID, lvalstr)
            End If
        End If
        Dim F_R_Print As New F_R_PrintRibb
        F_R_Print.PrintReport(rep)
        F_R_Print.ShowDialog()
        F_R_Print.Dispose()
        InitReportsList()
    End Sub

    'Anpassen Templatenamen an Button-Namen
    Private Sub DruckTemplate_Changed(sender As Object, e As ItemClickEventArgs)
        ' A direct call passes Nothing for e, so the item is read late-bound from sender instead.
        If e Is Nothing Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If
        ' The print button's Tag is kept equal to the chosen template, so printing uses the same
        ' template that is shown in bsiRepTemplate.
        bbiDruck.Tag = bsiRepTemplate.Tag
    End Sub

    ''' <summary>
    ''' Stores the current map view as a JPEG in FBW_KOPF_KARTE for the current header and the
    ''' selected entry. This needs a selected entry, so an empty ValueID stops with a critical
    ''' message.
    ''' </summary>
    Private Sub bbiMapImageSave_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiMapImageSave.ItemClick
        If uchQuasator.ValueID = "" Then
            C_MssgBox.Meldung("FE-MP-04", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        Dim Bild As Image = MapControl.ToImage
        Dim ms As MemoryStream = New MemoryStream()
        Bild.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)

        ' The map image and the entry ID go in as parameters, and the name gets a timestamp in the
        ' form Karte_yyyyMMdd_HHmmss.
        C_Data.ExecuteSQL($"INSERT INTO FBW_KOPF_KARTE (ID_FBW_KOPF,ID_T_QUASATOR,ID_USERS,KARTE,NAME)  VALUES ({IdFBW_Kopf},@ID_T_QUASATOR,{C_SharedData.ID_User},@KARTE,'{$"Karte_{Now.ToString($"yyyyMMdd_HHmmss")}"}')", {C_Data.ParBindVarBinary("KARTE", ms.ToArray()), New SqlParameter("@ID_T_QUASATOR", uchQuasator.ValueID)})
        ms.Dispose()
        Bild.Dispose()

        Dim XtraMessageBoxArgs1 As XtraMessageBoxArgs =
        New XtraMessageBoxArgs()
        ' The confirmation closes itself after 1500 ms, so the user does not have to dismiss it.
        XtraMessageBoxArgs1.AutoCloseOptions.Delay = 1500
        XtraMessageBoxArgs1.AutoCloseOptions.ShowTimerOnDefaultButton = False
        XtraMessageBoxArgs1.DefaultButtonIndex = 0
        XtraMessageBoxArgs1.Caption = CStr(ColString("300"))
        XtraMessageBoxArgs1.Text = C_Loc.MeldungText("IN-MP-02")
        XtraMessageBoxArgs1.Buttons = {DialogResult.OK}
        XtraMessageBoxArgs1.Icon = SystemIcons.Information
        XtraMessageBox.Show(XtraMessageBoxArgs1).ToString()

        ' The "0" prefix keeps the argument a digit string, so ID "12" is passed as "012".
        RefreshMapImage("0" & uchQuasator.ValueID)

    End Sub

    Private Sub bbiMapImage_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles bbiMapImage.ItemClick
        If uchQuasator.ValueID = "" Then
            C_MssgBox.Meldung("FE-MP-04", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        Dim f As New F_FBW_BetriebswerkMapImg
        ' The map images are reloaded only when the dialog's Run reports True.
        If f.Run(IdFBW_Kopf, uchQuasator.ValueID) Then
            RefreshMapImage("0" + uchQuasator.ValueID)
        End If
        f.Dispose()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' A single handler serves all seven export buttons. The clicked item goes to c_grid.Export,
    ''' which is the only thing that tells the formats apart here. The grid's MainView must be a
    ''' GridView, or the DirectCast throws.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick,
             bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick
        Dim gc As GridControl = AuswahlGrid()
        If gc IsNot Nothing Then
            c_grid.Export(gc, DirectCast(gc.MainView, DevExpress.XtraGrid.Views.Grid.GridView), e.Item)
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens when the user cancels the grid choice, or when the chosen ID matches no
    ''' grid.
    ''' </summary>
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Dim gc As GridControl = AuswahlGrid()
        If gc IsNot Nothing Then
            C_PrintXtra.DruckPreview(gc, Text, 1)
        End If
    End Sub

    ''' <summary>
    ''' Passing the current enabled state of the close button re-runs the button logic for the new
    ''' map visibility. After that, both overlays are redrawn.
    ''' </summary>
    Private Sub btsShowMap_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tgsShowMap.CheckedChanged
        EnableButtons(bbiClose.Enabled)
        RefreshGmap_Gemarkung()
        RefreshGmap_Quasator()
    End Sub

    ''' <summary>
    ''' The overlay is first redrawn with no filter.
    ''' </summary>
    Private Sub tgsShowWO_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tgsShowWO.CheckedChanged
        RefreshGmap_Quasator()

        ' While loading, only that redraw happens.
        If bolLoad Then Exit Sub
        ' When the toggle is off, the overlay is narrowed to the focused node's comma-separated
        ' list and zoomed to that node's ID, as in the focus-change handler.
        If Not tgsShowWO.Checked Then
            Dim row As MyList = CType(tlQuasator.FocusedNode?.Tag, MyList)
            If row Is Nothing Then Exit Sub
            Dim lvalstr As List(Of String) = Strings.Split(row.Name, ",").ToList
            RefreshGmap_Quasator(lvalstr)
            ZoomSelectedObject(CStr(row.ID), goWO)
        End If
    End Sub

    Private Sub tgsShowGem_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tgsShowGem.CheckedChanged
        RefreshGmap_Gemarkung()
    End Sub

    Private Sub bbiZoomAll_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZoomAll.ItemClick
        MapControl.ZoomAllGeoObjects()
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick

        Dim F_Detail As New F_DetailInfo()
        F_Detail.Run(CStr(IdFBW_Kopf), "FBW_KOPF")
        F_Detail.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a two-column ID/Name query of selectable grids, lets the user pick one through
    ''' GridHelp, and maps the picked ID to its control. Entry 1 is always offered, and each known
    ''' tab adds two more; on the Planung tab, for example, the rows are 1, 6 and 7.
    ''' </summary>
    Private Function AuswahlGrid() As GridControl

        ' Single quotes in the localized captions are doubled so that they stay inside the SQL
        ' string literals.
        Dim strsql As String = $"SELECT 1 ID , '{Replace(ColString("3353"), "'", "''")}' as Name"
        Dim strsqlOrt As String
        Dim strsqlStandort As String
        Dim strsqlPlanung As String
        Dim strsqlVollzug As String

        Select Case xtcGrid.SelectedTabPage.Name
            Case xtpBaumart.Name
                strsqlOrt = $"SELECT 2 ID , '{Replace(ColString("3539"), "'", "''")}' as Name"
                strsqlStandort = $"SELECT 3 ID , '{Replace(ColString("3355"), "'", "''")}' as Name"
                strsql = $"{strsql} UNION ALL {strsqlOrt} UNION ALL {strsqlStandort}"


            Case xtpStandort.Name
                strsqlOrt = $"SELECT 4 ID , '{Replace(ColString("3540"), "'", "''")}' as Name"
                strsqlStandort = $"SELECT 5 ID , '{Replace(ColString("3543"), "'", "''")}' as Name"
                strsql = $"{strsql} UNION ALL {strsqlOrt} UNION ALL {strsqlStandort}"
            Case xtpPlanung.Name
                strsqlOrt = $"SELECT 6 ID , '{Replace(ColString("3541"), "'", "''")}' as Name"
                strsqlPlanung = $"SELECT 7 ID , '{Replace(ColString("3544"), "'", "''")}' as Name"
                strsql = $"{strsql} UNION ALL {strsqlOrt} UNION ALL {strsqlPlanung}"
            Case xtpVollzug.Name
                strsqlOrt = $"SELECT 8 ID , '{Replace(ColString("3542"), "'", "''")}' as Name"
                strsqlVollzug = $"SELECT 9 ID , '{Replace(ColString("3545"), "'", "''")}' as Name"
                strsql = $"{strsql} UNION ALL {strsqlOrt} UNION ALL {strsqlVollzug}"

        End Select

        Dim Id As Integer = 0
        If C_Position.GridHelp(Me, ColString("327"), Id, strsql) Then
            Select Case Id
                Case 1
                    Return gcWaldFunktion
                Case 2
                    Return gcBaumart
                Case 3
                    Return gcBaumartSum
                Case 4
                    Return gcStandort
                Case 5
                    Return gcStandortSum
                Case 6
                    Return gcPlanung
                Case 7
                    Return gcPlanungSum
                Case 8
                    Return gcVollzug
                Case 9
                    Return gcVollzugSum
            End Select
        End If
        ' Returned when the dialog is cancelled or the ID matches no case.
        Return Nothing
    End Function

    ''' <summary>
    ''' Wraps a single ID in a list for the list overload.
    ''' </summary>
    Private Sub ZoomSelectedObject(pIds As String, ByVal pGmapOverlay As GMapOverlay)
        ZoomSelectedObject(New List(Of String) From {pIds}, pGmapOverlay)
    End Sub

    Private Sub ZoomSelectedObject(pListIds As List(Of String), ByVal pGmapOverlay As GMapOverlay)
        ' Nothing is zoomed while the map is hidden or the overlay has no objects.
        If Not tgsShowMap.Checked OrElse pGmapOverlay.IsEmpty Then
            Exit Sub
        End If
        Dim pointList As List(Of PointLatLng) = C_Map.SelectGeoObjects(pListIds, pGmapOverlay)
        ' Several points are wrapped in a temporary route so the map can fit all of them in one
        ' step.
        If pointList.Count > 1 Then
            Dim route As New GMapRoute(pointList, "helproute")
            MapControl.ZoomAndCenterRoute(route)
        ElseIf pointList.Count = 1 Then
            MapControl.Position = pointList(0)
            ' A single point is centred, and the zoom is raised to 12 only when it is below 9. So
            ' zoom 7 becomes 12, while zoom 10 stays as it is.
            If MapControl.Zoom < 9 Then
                MapControl.Zoom = 12
            End If
        Else
            ' With no matching points, the map falls back to showing every object.
            MapControl.ZoomAllGeoObjects()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the entry data for the newly focused node and updates the map. Nothing happens while
    ''' bolLoad is set.
    ''' </summary>
    Private Sub tlQuasator_FocusedNodeChanged(sender As Object, e As FocusedNodeChangedEventArgs) Handles tlQuasator.FocusedNodeChanged
        If bolLoad Then Exit Sub


        Dim lvalID As Integer = 0
        ' A placeholder row is used when there is no node or tag, so the steps below still run.
        Dim row As MyList = New MyList("", 0, -1)
        If e.Node IsNot Nothing AndAlso Not e.Node.Tag Is Nothing Then
            row = CType(e.Node.Tag, MyList)
        End If

        lvalID = CInt(row.ID)

        RefreshQuasatorData(lvalID)
        ' The row's Name is split at commas into a list of IDs; "3,7" gives "3" and "7".
        Dim lvalstr As List(Of String) = Strings.Split(row.Name, ",").ToList
        ' With the toggle off, only the listed objects are drawn.
        If Not tgsShowWO.Checked Then
            RefreshGmap_Quasator(lvalstr)
        End If
        ' The zoom target depends on the toggle. When it is on, the map zooms to the IDs from
        ' Name; when it is off, it zooms to the node's own ID.
        If tgsShowWO.Checked Then
            ZoomSelectedObject(lvalstr, goWO)
        Else
            ZoomSelectedObject(CStr(lvalID), goWO)
        End If

    End Sub

    Private Sub ucMap_Map_OnPolygonClick(ByVal item As GMapPolygon, ByVal e As MouseEventArgs) Handles ucMap.Map_OnPolygonClick
        ' Only polygons on the goWO overlay are handled, and only when the tree has nodes.
        If item.Overlay.Id <> goWO.Id OrElse tlQuasator.Nodes.Count = 0 Then Exit Sub
        ' Prefixing "0" turns an empty ID_TABLE into 0 and "35" into 35, so the conversion does
        ' not fail on an empty value.
        Dim idArt As Integer = CType("0" & CType(item.Tag, GeoTag).ID_TABLE, Integer)
        ' Finds the first tree node whose row ID equals the polygon's table ID.
        Dim nod As TreeListNode = tlQuasator.FindNodes(Function(x) x.Tag IsNot Nothing AndAlso CType(x.Tag, MyList).ID = idArt).FirstOrDefault
        If nod IsNot Nothing Then
            ' Focusing the node raises tlQuasator_FocusedNodeChanged, which reloads the grids and
            ' zooms the map unless bolLoad is set.
            tlQuasator.SetFocusedNode(nod)

        End If
    End Sub

    Private Sub xtcMain_Click(sender As Object, e As EventArgs) Handles xtcMain.Click
        ' Switches the ribbon to the PDF viewer page while the PDF tab is selected, and to the
        ' main menu for every other tab.
        If xtcMain.SelectedTabPage.Name = xtpPDF.Name Then
            rcOBRINO.SelectedPage = rpPDFViewer
        Else
            rcOBRINO.SelectedPage = rpMainMenu
        End If
    End Sub

    Private Sub xtcGrid_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles xtcGrid.SelectedPageChanged

        ' All four split containers are resized on every page change, whichever tab became active.
        ResizeGrids(sccBaumart)
        ResizeGrids(sccStandort)
        ResizeGrids(sccPlanung)
        ResizeGrids(sccVollzug)

    End Sub

#Region "Start"

#End Region

End Class
