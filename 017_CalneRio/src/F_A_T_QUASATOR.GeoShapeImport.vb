' Manages the site form's grid layout, access-list lookup, map toggle and shapefile import, plus a
' map marker that draws a label. A shapefile import reads the chosen file into a table of shapes.
' It then asks the user to pick one shape when there are several. The chosen shape is stored by
' GeoObject_InsertFromShp, and the map is redrawn only after a successful insert. InitGMap sets up
' the map control from the user's stored provider and the shared map options.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports LanviVo
Imports CalbeTra
Imports ZenroRa
Imports MidetorLocCore
Imports LanreTo
Imports JaldeRio

Partial Public Class F_A_T_QUASATOR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub loaddx(ID_MODEL As Integer)
        loaddx(ID_MODEL, True)
    End Sub

    ''' <summary>
    ''' Tries to load the saved grid model. When loading fails and a reset is allowed, the grid
    ''' falls back to its default layout; otherwise each column gets its caption, walking from the
    ''' last column to the first. Any exception also falls back to the default layout.
    ''' </summary>
    Private Sub loaddx(ID_MODEL As Integer, bolAllowReset As Boolean)
        Try
            ' VB's And does not short-circuit, so GridModelLoad always runs, even when
            ' bolAllowReset is False.
            If (New C_DxModel).GridModelLoad(gcQuasator, ID_MODEL) = False And
               bolAllowReset = True Then
                loaddxNull(gcQuasator)
            Else
                With CType(gcQuasator.MainView, GridView)
                    Dim j As Integer
                    For j = .Columns.Count - 1 To 0 Step -1
                        ColumnGridCaption(.Columns(j))
                    Next
                End With
            End If
        Catch ex As Exception
            loaddxNull(gcQuasator)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the view to a plain state: no grouping, filters, sorting, selection or summaries, and
    ''' best-fit widths.
    ''' </summary>
    Private Sub loaddxNull(ByRef gc As DevExpress.XtraGrid.GridControl)
        With CType(gc.MainView, GridView)
            .ClearGrouping()
            .ClearColumnsFilter()
            .ClearSorting()
            .ClearSelection()
            .ClearColumnErrors()
            .ClearDocument()
            .GroupSummary.Clear()
            Dim j As Integer
            For j = 0 To .Columns.Count - 1
                .Columns(j).Summary.Clear()
                .Columns(j).BestFit()
                ' A column stays visible only when ColumnGridCaption returns True. Hidden columns
                ' are also locked against moving, so the user cannot drag them back into the
                ' layout.
                If ColumnGridCaption(.Columns(j)) Then
                    .Columns(j).Visible = True
                Else
                    .Columns(j).Visible = False
                    .Columns(j).OptionsColumn.AllowMove = False
                End If
            Next
            ' With auto width off, the best-fit widths set above are kept instead of being
            ' stretched to the grid width.
            .OptionsView.ColumnAutoWidth = False
        End With
    End Sub

    Private Sub uchWaldbesitzer_ValueChanged() Handles uchWaldbesitzer.ValueChanged
        OnWaldbesitzer_Changed()
    End Sub

    Private Sub tgsShowMap_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tgsShowMap.CheckedChanged
        ' Passes the close button's current Enabled state, so the buttons are re-evaluated without
        ' changing that state.
        Me.EnableButtons(bbiClose.Enabled)
        RefreshGmap(True)
    End Sub

    Private Sub uchACL_ValueChanged() Handles uchACL.ValueChanged
        ' A new access list can change which forest owners are valid, so the owner field is
        ' checked again.
        uchWaldbesitzer.ValueCheck()
    End Sub

    Private Sub uchACL_ValueDataSource() Handles uchACL.ValueDataSource
        ' The deputy's ID is used when one is set (non-zero); otherwise the user's own ID is used.
        ' Only access lists with UNZULASSIG = 0 that are linked to that user are offered, ordered
        ' by KURZ.
        C_Comm.uchSQL(uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID IN (SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(C_SharedData.ID_USER_VERTRETER = 0, C_SharedData.ID_User, C_SharedData.ID_USER_VERTRETER) & ")" & " ORDER BY ACL.KURZ")
    End Sub

    Private Sub bbiGeoShapeImport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiGeoShapeImport.ItemClick
        ' A negative handle means no data row is focused, so there is no site to attach the shape
        ' to.
        If gvQuasator.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-50")
            Exit Sub
        End If

        Dim strID As String = gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle).Item("ID").ToString

        Dim OpenShpDialog As New OpenFileDialog()
        OpenShpDialog.Filter = "shp|*.shp"
        OpenShpDialog.Title = C_Loc.MeldungText("IN-G1-12")
        OpenShpDialog.FileName = ""
        If OpenShpDialog.ShowDialog() = DialogResult.OK Then
            Dim filename As String = OpenShpDialog.FileName
            Dim bolRefresh As Boolean = False

            Dim tblShape As DataTable
            tblShape = C_Map.GeoFromShp(Me, filename)

            ' A Nothing table ends the import silently. Zero rows shows a message, and one row is
            ' inserted directly.
            If IsNothing(tblShape) = False Then
                If tblShape.Rows.Count = 0 Then
                    C_MssgBox.Meldung("FE-G1-15")
                ElseIf tblShape.Rows.Count = 1 Then
                    If GeoObject_InsertFromShp(strID, tblShape.Rows(0)) > 0 Then
                        C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information)
                        bolRefresh = True
                    End If
                Else
                    C_MssgBox.Meldung("IN-SD-02", ucMssgBoxTyp.Information)

                    Dim strSelectedRowIndex As String = ""
                    ' Single-select pick list: GridHelp returns one row index as text. For
                    ' example, with three shapes, picking the third returns "2", which selects
                    ' tblShape.Rows(2).
                    C_Position.GridHelpMultiselect = False
                    Dim strSql As String = C_Map.GeoShp_DatatableToSql(tblShape)
                    ' An empty statement means there is nothing to list, so the import stops
                    ' without a refresh.
                    If strSql = "" Then
                        Exit Sub
                    End If
                    If C_Position.GridHelp(Me, ColString("1296"), strSelectedRowIndex, strSql) = True Then
                        If strSelectedRowIndex <> "" Then
                            If GeoObject_InsertFromShp(strID, tblShape.Rows(CInt(strSelectedRowIndex))) > 0 Then
                                C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information)
                                bolRefresh = True
                            End If
                        End If
                    End If
                End If

                ' The map is redrawn only if an insert returned an ID greater than zero.
                If bolRefresh = True Then
                    RefreshGmap(False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A map marker that draws an optional image with a centred text label in the chosen brush
    ''' colour.
    ''' </summary>
    Private Class TextMarker
        Inherits GMapMarker

        Protected _MarkerImage As Image = Nothing
        Protected _Text As String = ""
        ''' <summary>
        ''' Shared, so every marker uses the same font instance.
        ''' </summary>
        Protected Shared Font As Font = New Font("Consolas", 11.0F, FontStyle.Bold)
        Protected _FColor As Brush = Brushes.Orange
        Public Bearing As Single?

        Public Property Image As Image
            Get
                Return _MarkerImage
            End Get
            Set(value As Image)
                _MarkerImage = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                _Text = value
            End Set
        End Property

        Public Property FontColor As Brush
            Get
                Return _FColor
            End Get
            Set(value As Brush)
                _FColor = value
            End Set
        End Property

        Public Sub New(p As PointLatLng)
            MyBase.New(p)
            ' Gives the marker a small 8x8 footprint on the map.
            Size = New System.Drawing.Size(8, 8)
        End Sub

        Public Overrides Sub OnRender(g As Graphics)
            If _MarkerImage IsNot Nothing Then
                g.DrawImage(_MarkerImage, LocalPosition)
                ' With an image, the text is centred on the image's bottom-right corner, so the
                ' label sits just below and to the right of the image. Without one, it is centred
                ' on the marker position.
                CenterTextAt(g, _Text, LocalPosition.X + _MarkerImage.Width, LocalPosition.Y + _MarkerImage.Height)
            Else
                CenterTextAt(g, _Text, LocalPosition.X, LocalPosition.Y)
            End If
        End Sub

        Public Sub CenterTextAt(gr As Graphics, txt As String, x As Single, y As Single)
            Dim sf As New StringFormat()
            sf.LineAlignment = StringAlignment.Center
            sf.Alignment = StringAlignment.Center
            gr.DrawString(txt, Font, FontColor, x, y, sf)
            ' StringFormat holds a GDI+ resource, so it is disposed after each draw.
            sf.Dispose()
        End Sub
    End Class

End Class

Partial Public Class F_A_T_QUASATOR

    ''' <summary>The map of the sites: the user's map provider, the default position, the tooltip setting (as F_EUDR). No piece held this member.</summary>
    Private Sub InitGMap()
        ' Clearing first leaves gOverlay as the only overlay, even if this runs again.
        MapControl.Overlays.Clear()
        MapControl.Overlays.Add(gOverlay)

        Dim strProvider As String = ""
        Dim dt As DataTable = DorlaVex.C_Data.Table("midetor_USERS_SEL", DorlaVex.C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
        ' When no user row is found, the provider name stays empty and is passed as-is to
        ' SetMapProvider.
        If dt.Rows.Count <> 0 Then
            strProvider = dt.Rows(0).Item("GMAP_PROVIDER").ToString
        End If

        ' The provider and layer lists are filled before a provider is selected.
        ucMap.InitMapProvider(C_Map.GetGmapProviders())
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders())
        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(strProvider)
        MapControl.Position = C_Map.GetDefaultPosition
        ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility()

        ' The handlers are attached after the initial values are set, so applying those values
        ' does not write the settings back.
        AddHandler ucMap.Map_TooltipVisibilityChanged, Sub() C_Map.SetTooltipVisibility(ucMap.IsTooltipVisible)
        AddHandler ucMap.Map_ProviderChanged, AddressOf C_Map.SetUserMapProvider
    End Sub

    ''' <summary>
    ''' One shape of a shapefile row (GEO_TYP, SQL_GEO) becomes a GEO_POSITION row linked to the site by T_QUASATOR_GEO,
    ''' as F_A_T_GEMARKUNG does for its T_GEMARKUNG_GEO. Returns the new link's ID, 0 for a shape type the map does not keep.
    ''' No piece held this member.
    ''' </summary>
    Private Function GeoObject_InsertFromShp(pIdQuasator As String, drData As DataRow) As Integer
        ' The type name is compared in lower case, so "Polygon" and "POLYGON" are both accepted.
        ' An accepted type falls through to the insert.
        Select Case drData("GEO_TYP").ToString.ToLower
            Case "point", "multipoint", "line", "linestring", "polygon"
            Case Else
                ' The shape type is embedded in braces in the message key, and the function
                ' returns 0 so the caller shows no success message.
                C_MssgBox.Meldung("FE-GL-23{" & drData("GEO_TYP").ToString & "}", ucMssgBoxTyp.Critical, "", "")
                Return 0
        End Select

        ' One batch, so the link takes the identity of this insert.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) VALUES (@ID_USERS,@ID_USERS,GETDATE(),GETDATE()," & drData("SQL_GEO").ToString & ")" &
                                   " INSERT INTO T_QUASATOR_GEO (ID_T_QUASATOR,ID_GEO_POSITION) VALUES (@ID_T_QUASATOR,SCOPE_IDENTITY())",
                                   New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                                               DorlaVex.C_Data.ParBindInt32("ID_T_QUASATOR", CInt("0" & pIdQuasator))})
        ' Reads the table's current identity value via IDENT_CURRENT and returns the first cell as
        ' the function's result.
        Return CInt(DorlaVex.C_Data.Table("SELECT IDENT_CURRENT('T_QUASATOR_GEO')").Rows(0)(0))
    End Function

End Class
