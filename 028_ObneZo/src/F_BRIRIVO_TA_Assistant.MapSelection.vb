' Mirrors a selection between the data grid and the map. SelectRowID focuses the grid row whose
' IZ_SEL_ID text matches an ID, and SelectGeoObject highlights that ID's map objects and moves the
' view to them. ucMap.Tag is False while SelectRowID changes the grid focus, and SelectGeoObject
' recentres on a single point only when it is True.
Imports JaldeRio.ClsGenConst
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports LanreTo
Imports CalneRio
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GalleZa
Imports ZenroRa
Imports DevExpress.XtraReports.UI
Imports CylaRa

Partial Public Class F_BRIRIVO_TA_Assistant
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "functions"
#Region "MapControl"

    Private Sub SelectRowID(ByVal strID As String)
        Dim intID As Integer

        ' The search starts at row handle 0, because intID is still unassigned; Integer.MinValue
        ' means no match.
        intID = gvData.LocateByDisplayText(intID,
            gvData.Columns("IZ_SEL_ID"),
            strID)

        If intID <> Integer.MinValue AndAlso intID <> gvData.FocusedRowHandle Then
            ' Tag stays False until the events queued by the focus change have run through
            ' DoEvents.
            ucMap.Tag = False
            gvData.ClearSelection()
            gvData.GridControl.Focus()
            gvData.Focus()
            gvData.FocusedRowHandle = intID
            gvData.MakeRowVisible(intID)
            gvData.SelectRow(intID)
            Application.DoEvents()
            ucMap.Tag = True
        End If
    End Sub

    Private Sub SelectGeoObject(ByVal strID As String)
        Dim objPointLatLng As List(Of PointLatLng)

        ' CInt throws if strID is not numeric.
        objPointLatLng = C_Map.SelectGeoObjects(CInt(strID), olPOI)
        Me.MapControl.Refresh()
        If objPointLatLng.Count > 1 Then
            ' vykreslit čáru
            Dim objRoute = New GMapRoute(objPointLatLng, "helproute")

            ' Several points are zoomed and centred together as one temporary route.
            MapControl.ZoomAndCenterRoute(objRoute)
        ElseIf objPointLatLng.Count = 1 Then
            If ucMap.Tag = True Then
                Me.MapControl.Position = objPointLatLng(0)
            End If
        Else
            ' No points found, so the view zooms out to every object.
            MapControl.ZoomAllGeoObjects()
        End If
    End Sub
#End Region

#End Region
End Class
