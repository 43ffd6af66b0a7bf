' Sets up and shows a modal form that lists header rows in gvAbfragen, shows detail rows for one
' header in gvDetail and shows geo objects on a map. Run sets the read-only flag, loads localized
' strings and the action menu, builds the map, loads the grid and then blocks in ShowDialog.
' Button states depend on one mode switch: EnableButtons(True) is browse mode and
' EnableButtons(False) is edit mode. bolReadOnly and the focused grid row further restrict which
' actions are available.
Imports DevExpress.XtraGrid.Views.Grid

Imports GMap.NET.WindowsForms

Imports Microsoft.Data.SqlClient

Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports ZenroRa
Imports MidetorLocCore
Imports CalneRio

Partial Public Class F_BEVSchnitstelle
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private ReadOnly Property MapControl As GMapControl
        Get
            Return ucMap.Map
        End Get
    End Property

    ''' <summary>
    ''' bolReadOnly must be set before RefreshGrid, because RefreshGrid calls EnableButtons, which
    ''' reads the flag. Passing 0 to RefreshGrid loads the grid without moving focus to a particular
    ''' row.
    ''' </summary>
    Public Sub Run(ByVal pReadOnly As Boolean)

        bolReadOnly = pReadOnly
        C_Loc.LoadFormStrings(Me, True)

        Dim formAction As New C_FormAction(Me)
        formAction.InitCustomActionMenu()

        InitGmap()
        RefreshGrid(0)

        EnableButtons(True)

        ' Runs after RefreshGrid, so the saved layout is applied to columns that already exist and
        ' already have captions.
        C_Position.LoadFormDX(Me, {gcAbfragen})

        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' When bolManualImp is True, radius, latitude and longitude become optional. Otherwise all
    ''' three must be filled in.
    ''' </summary>
    Private Sub SetRequiredFields()

        ucnRadius.ValueRequired = Not bolManualImp
        uctGeoPositionLat.ValueRequired = Not bolManualImp
        uctGeoPositionLong.ValueRequired = Not bolManualImp

    End Sub


    ''' <summary>
    ''' Value True means browse mode: gcControls is locked, and the list actions are enabled. Value
    ''' False means edit mode: only Save and Cancel are active and the edit controls are unlocked.
    ''' Row-dependent actions also need a focused row with a handle of at least 0.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcControls)

        bbiNeu.Enabled = (Not bolReadOnly) And Value
        bbiNeuImport.Enabled = (Not bolReadOnly) And Value
        bbiBearbeiten.Enabled = (Not bolReadOnly) And Value And gvAbfragen.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLoschen.Enabled = (Not bolReadOnly) And Value And gvAbfragen.FocusedRowHandle >= 0
        bbiImpGPX.Enabled = (Not bolReadOnly) And Value

        ' A DBNull date converts to an empty string, so this action is offered only for a focused
        ' row that has no DATUM_ABFRAGE yet.
        bbiAbfragen.Enabled = (Not bolReadOnly) And Value AndAlso gvAbfragen.FocusedRowHandle >= 0 AndAlso gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)("DATUM_ABFRAGE").ToString = ""

        ' In Visual Basic, Not binds more tightly than And, so this reads as (Not bolReadOnly) And
        ' Value, the same as the lines above.
        bbiShowImage.Enabled = Not bolReadOnly And Value AndAlso gvAbfragen.FocusedRowHandle >= 0 AndAlso (gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)("IS_IMG") = True)
        bbiShowFiles.Enabled = Not bolReadOnly And Value AndAlso gvAbfragen.FocusedRowHandle >= 0 AndAlso (gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)("IS_FILE") = True)

        bbiCreateGem.Enabled = (Not bolReadOnly) And Value AndAlso Not gvDetail.FocusedRowHandle < 0
        bboOpenGem.Enabled = (Not bolReadOnly) And Value

        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value

        ' Hidden in both modes.
        rpgKarten.Visible = False

        If Value = True Then
            gvAbfragen.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Two overlays are registered, "POL" and "POI", so that area shapes and points can be cleared
    ''' or filled separately.
    ''' </summary>
    Private Sub InitGmap()

        gOverlay = New GMapOverlay With {
            .Id = "POL"
        }

        gOverlayPoint = New GMapOverlay("POI")

        MapControl.Overlays.Add(gOverlay)
        MapControl.Overlays.Add(gOverlayPoint)

        Dim ProviderName As String = ""

        ' The current user's saved provider name is read here. If the user has no row,
        ' ProviderName stays empty.
        Dim dt As DataTable = C_Data.Table("midetor_USERS_SEL", C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))

        If dt.Rows.Count <> 0 Then
            ProviderName = dt.Rows.Item(0)("GMAP_PROVIDER").ToString
        End If

        dt = Nothing

        ' The provider lists are loaded before SetMapProvider, which picks one of them by name.
        ucMap.InitMapProvider(C_Map.GetGmapProviders())
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders())

        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(ProviderName)

        MapControl.Position = C_Map.GetDefaultPosition()
        ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility()

        ' Each tooltip toggle on the map is saved through C_Map, and the next load reads it back
        ' in the line above.
        AddHandler ucMap.Map_TooltipVisibilityChanged, Sub(a As Boolean)
                                                           C_Map.SetTooltipVisibility(a)
                                                       End Sub

    End Sub

    ''' <summary>
    ''' Reloads all header rows, assigns localized captions and hides every unnamed column whose
    ''' field starts with "ID". If SelID is non-zero, the row with that ID gets the focus again.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)

        Dim RowHandle As Integer

        gcAbfragen.DataSource = C_Data.Table("midetor_BEV_ABFRAGEN_KOPF_SEL")

        With gvAbfragen
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "BEM_KURZ"
                        .Columns.Item(i).Caption = ucrBemerkung.ValueCaption
                    Case "DATUM"
                        .Columns.Item(i).Caption = ColString.Item("138")
                    Case "USERSKURZ"
                        .Columns.Item(i).Caption = ColString.Item("5192")
                    Case "DATUM_ABFRAGE"
                        .Columns.Item(i).Caption = ColString.Item("5193")
                    Case "USERS_ABFRAGE"
                        .Columns.Item(i).Caption = ColString.Item("5194")
                    Case "PREIS"
                        .Columns.Item(i).Caption = ColString.Item("5197")
                    Case "GRUNDSTUECKE"
                        .Columns.Item(i).Caption = ColString.Item("5195")
                    Case "LONGITUDE"
                        .Columns.Item(i).Caption = uctGeoPositionLong.ValueCaption
                    Case "LATITUDE"
                        .Columns.Item(i).Caption = uctGeoPositionLat.ValueCaption
                    Case "RADIUS"
                        .Columns.Item(i).Caption = ucnRadius.ValueCaption
                    Case "DATUM_BESTELLT"
                        .Columns.Item(i).Caption = ColString.Item("5196")
                    Case "DATUM_GESPERRT"
                        .Columns.Item(i).Caption = ColString.Item("3099")
                    Case Else
                        If .Columns.Item(i).FieldName.StartsWith("ID") Then
                            .Columns.Item(i).OptionsColumn.ShowInCustomizationForm = False
                            .Columns.Item(i).Visible = False
                        End If
                End Select
            Next
        End With

        ' Grouping is cleared so that the located handle is a data row and not a group row.
        gvAbfragen.ClearGrouping()
        gcAbfragen.ForceInitialize()
        gvAbfragen.OptionsSelection.EnableAppearanceFocusedCell = False

        If SelID <> 0 Then

            ' RowHandle is still 0 at this point, so the search starts at the first row. For
            ' example, SelID 42 matches the display text "42" in the ID column. Integer.MinValue
            ' means no row was found, and focus is then left as it is.
            RowHandle = gvAbfragen.LocateByDisplayText(RowHandle, gvAbfragen.Columns("ID"), SelID.ToString)

            If RowHandle <> Integer.MinValue Then
                gvAbfragen.FocusedRowHandle = RowHandle
            End If

        End If

        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Loads the detail rows of one header. Only the listed fields stay visible, and all others are
    ''' hidden. Only NUTZUNG receives a caption here.
    ''' </summary>
    Private Sub RefreshDetail(ByVal ID_Kopf As Integer)

        gcDetail.DataSource = C_Data.Table("midetor_BEV_ABFRAGEN_SEL", C_Data.ParBindInt32("ID_KOPF", ID_Kopf))

        With gvDetail
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "KATASTRALGEMEINDE"
                    Case "EINLAGEZAHL"
                    Case "KG_EZ"
                    Case "GRUNDST_NR"
                    Case "ZAEHLER", "NENNER", "TITEL", "NACHNAME", "VORNAME", "TITEL_NACH", "DATUM_GEBURT", "VERTRETUNG", "JURISTISCH"
                    Case "BEZEICHNUNG"
                    Case "ADRESSE"
                    Case "FLAECHE"
                    Case "NUTZUNG"
                        .Columns.Item(i).Caption = "Nutzung$"
                    Case Else
                        .Columns.Item(i).Visible = False
                End Select
            Next
        End With

        If gvDetail.FocusedRowHandle >= 0 Then
            ' The ID is prefixed with "0", so an ID of 17 is passed as "017".
            SelectGeoObject("0" & gvDetail.GetDataRow(gvDetail.FocusedRowHandle).Item("ID").ToString, False)
        End If

    End Sub

End Class
