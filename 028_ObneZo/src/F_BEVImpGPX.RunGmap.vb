' Opens a GPX file in a modal dialog with a grid and a map. Run checks that the file exists, loads
' the form's strings and actions, sets up the map's point overlay and the user's stored map
' provider, fills the grid from the file path and enables the buttons. It then shows the dialog
' and returns ID_KOPF once the form closes. Each change of the map's tooltip switch is saved
' through C_Map.
Imports System.IO
Imports GMap.NET.WindowsForms
Imports LanviVo
Imports DorlaVex
Imports ZenroRa
Imports MidetorLocCore
Imports CalneRio

Partial Public Class F_BEVImpGPX
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcBEV As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#Region "Properties"
    Private ReadOnly Property MapControl As GMap.NET.WindowsForms.GMapControl
        Get
            Return Me.ucMap.Map
        End Get
    End Property

#End Region

#Region "Public Actions"
    Function Run(ByVal pReadOnly As Boolean, pStrGPXFilePath As String) As Integer
        Me.bolReadOnly = pReadOnly
        ' On a missing file a message is shown and the function exits without a Return, so it
        ' yields 0, the Integer default, and the dialog never opens.
        If Not File.Exists(pStrGPXFilePath) Then
            C_MssgBox.Meldung("FE-GL-61{" & pStrGPXFilePath & "}", ucMssgBoxTyp.Critical, "", "")
            Exit Function
        End If
        C_Loc.LoadFormStrings(Me, True)
        Dim actionForm As New C_FormAction(Me)
        actionForm.InitCustomActionMenu()
        InitGmap()
        RefreshGrid(pStrGPXFilePath)
        EnableButtons(True)
        C_Position.LoadFormDX(Me, {Me.gcAbfragen})
        ' ShowDialog blocks until the form closes, so ID_KOPF is read after the user is done.
        Me.ShowDialog()
        Return ID_KOPF
    End Function

    Private Sub EnableButtons(Value As Boolean)
        ' Selection needs a writable form, Value true and a focused row; a handle below 0 means no
        ' data row has focus.
        Me.bbiAuswahl.Enabled = Not bolReadOnly And Value And Me.gvAbfragen.FocusedRowHandle >= 0
        Me.bbiClose.Enabled = Value
        Me.bbiExport.Enabled = Value
        Me.bbiPrintPreview.Enabled = Value
        Me.rpgKarten.Visible = False
        If Value Then Me.gvAbfragen.Focus()
    End Sub
#End Region

#Region "Private Actions"
    Private Sub InitGmap()
        gOverlayPoint = New GMapOverlay("POI")
        MapControl.Overlays.Add(gOverlayPoint)

        Dim strGmapProvider As String = String.Empty
        Dim pUserGmap As DataTable = C_Data.Table("midetor_USERS_SEL", {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})
        ' With no matching user row the provider stays an empty string when it is passed to
        ' SetMapProvider.
        If pUserGmap.Rows.Count <> 0 Then
            strGmapProvider = pUserGmap.Rows(0)("GMAP_PROVIDER").ToString()
        End If
        pUserGmap = Nothing

        ucMap.InitMapProvider(C_Map.GetGmapProviders())
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders())
        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(strGmapProvider)
        MapControl.Position = C_Map.GetDefaultPosition()

        ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility()
        AddHandler ucMap.Map_TooltipVisibilityChanged, AddressOf yx
    End Sub

    ' Keeps the tooltip switch of the map for the next map shown.
    Private Sub yx(pVisible As Boolean)
        C_Map.SetTooltipVisibility(pVisible)
    End Sub

#End Region

End Class
