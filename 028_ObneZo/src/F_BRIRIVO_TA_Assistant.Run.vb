' Hosts a modal DevExpress ribbon assistant for transport orders, configured by an assistant type
' ("IST_WB", "IST_KUNDE", "BM" or "DC") that chooses the data type TypIZ and the selection field
' SelFieldID. Run sets up the embedded order control, the map, the column and selection models and
' the ribbon, then shows the form and cleans up after it closes. RefreshTreeView builds the root
' of the selection tree. Each tree node's Tag holds a FROM part and a WHERE part joined by
' Separator. RefreshListView and GetSelectedIDs split that Tag to query the data grid. The temp
' table #IZ_TA exists only while the dialog is open; IDs in it are left out of the list.
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.AIIntegration
Imports CalneRio
Imports MidetorNGgen
Imports DorlaVex
Imports MidetorLocCore
Imports LanviVo
Imports DevExpress.XtraGrid.Columns

Partial Public Class F_BRIRIVO_TA_Assistant
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns ucTA.IsChanged after the dialog closes. pReadOnly hides the add and delete buttons,
    ''' and a non-empty pAddCaption is appended to the window title after two spaces.
    ''' </summary>
    Public Function Run(pAssistentType As String, pReadOnly As Boolean, pAddCaption As String) As Boolean

        'Einstellungen 
        AssistentType = pAssistentType
        bolReadOnly = pReadOnly
        ' The order control is run first because the handlers below attach to its Grid and
        ' GridView.
        ucTA.Run(AssistentType, True)
        AddHandler ucTA.Grid.DoubleClick, AddressOf gcTransAuft_DoubleClick
        AddHandler ucTA.Grid.DragDrop, AddressOf gcTransAuft_DragDrop
        AddHandler ucTA.GridView.PopupMenuShowing, AddressOf gvTA_PopupMenuShowing
        AddHandler ucTA.GridView.CustomDrawFilterPanel, AddressOf gvTa_CustomDrawFilterPanel

        ' The assistant type sets the data type and the field that selections are keyed on. The
        ' two contract types share "TA_VERTRAG" with field 130, while "BM" and "DC" use field 1.
        Select Case AssistentType
            Case "IST_WB", "IST_KUNDE"
                TypIZ = "TA_VERTRAG"
                SelFieldID = 130
            Case "BM"
                TypIZ = "TA_BM"
                SelFieldID = 1
            Case "DC"
                TypIZ = "TA_DC"
                SelFieldID = 1
        End Select
        ' #IZ_TA is created before anything loads list data, because RefreshListView left-joins
        ' it. The matching DROP runs only after ShowDialog returns.
        C_Data.ExecuteSQL("CREATE TABLE #IZ_TA (ID int PRIMARY KEY)")
        C_Loc.LoadFormStrings(Me, True)

        Dim objFormAction As New C_FormAction(Me)
        objFormAction.InitCustomActionMenu()

        'Laden
        InitMap()
        ucTA.RefreshTransAuft()

        ' The count item starts hidden for every assistant type.
        bsiAnzahl.Visibility = BarItemVisibility.Never

        'Transportmittel
        ValueData_Transportmittel()

        ' "DC" has no transport means or delivery-date interval, so those two ribbon items are
        ' hidden.
        If AssistentType = "DC" Then
            bsiTransportmittel.Visibility = BarItemVisibility.Never
            bsiDatumInterval.Visibility = BarItemVisibility.Never
        End If


        'Karten anzeigen
        ShowMap(False)

        'Daten Modelle laden
        bbiGruppieren.Visibility = IIf(AssistentType = "BM", BarItemVisibility.Always, BarItemVisibility.Never)
        bbiGroupDelete.Visibility = IIf(AssistentType = "BM", BarItemVisibility.Always, BarItemVisibility.Never)

        ' Only "BM" and "DC" offer the map toggle. That toggle is restored from a per-user bit
        ' below and saved again when Run ends.
        bbiMap.Visibility = If(AssistentType = "BM" Or AssistentType = "DC", BarItemVisibility.Always, BarItemVisibility.Never)

        'Zuletzt aktive Positionen wiederherstellen
        C_Position.LoadFormDX(Me)

        'Grid suchen + Layout laden
        If Not C_Position.LoadFormDX(String.Concat("TA_Assistant_", AssistentType), New DevExpress.XtraGrid.GridControl() {ucTA.gcTransAuft}) Then
            ucTA.gvTransAuft.BestFitColumns()
        End If

        If bbiMap.Visibility = BarItemVisibility.Always Then
            Dim bolMap As Boolean = c_LetzteWerte.getBitUser(String.Format("TA_Assistant_{0}_MAP", AssistentType), C_SharedData.ID_User)
            bbiMap.Checked = bolMap
        End If


        ' A SelFieldID of 0 hides the second split panel; any other value shows both panels.
        sccMain.PanelVisibility = IIf(SelFieldID = 0, DevExpress.XtraEditors.SplitPanelVisibility.Panel1, DevExpress.XtraEditors.SplitPanelVisibility.Both)
        cbMain = C_Gen.FillModuleColumns(TypIZ, "")

        InitModelle_Spalten(String.Concat("VIEW_", TypIZ, "_", AssistentType))

        InitModelle_Selektion(String.Concat("SEL_", TypIZ, "_", AssistentType), "")

        InitDatum_LieferInterval()


        'Auswahl laden
        Dim dtSel As DataTable
        Dim i As Integer = 0
        ' Restores the user's standard selection model by matching its stored name against the
        ' menu item names. If there is no stored model, or the loop runs past the end without a
        ' match, i becomes 0 and the first menu entry is used.
        dtSel = C_Data.Table(C_Uni.StandardModel(String.Concat("SEL_", TypIZ, "_", AssistentType)))
        If dtSel.Rows.Count = 0 Then
            i = 0
        Else
            For i = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                If bsiModel_Selektion.ItemLinks(i).Item.Name = dtSel.Rows(0)(0).ToString Then Exit For
            Next
            i = IIf(i = bsiModel_Selektion.ItemLinks.Count, 0, i)
        End If
        Selection_Changed(bsiModel_Selektion.ItemLinks(i), Nothing)
        dtSel = Nothing
        i = 0

        'Model laden
        Dim dtModel As DataTable
        ' Column models are restored in the same way as selection models, falling back to the
        ' first entry.
        dtModel = C_Data.Table(C_Uni.StandardModel(String.Concat("VIEW_", TypIZ, "_", AssistentType)))
        If dtModel.Rows.Count = 0 Then
            i = 0
        Else
            For i = 0 To bsiModel_Spalten.ItemLinks.Count - 1
                If bsiModel_Spalten.ItemLinks(i).Item.Name.ToString = dtModel.Rows(0)(0).ToString Then Exit For
            Next
            i = IIf(i = bsiModel_Spalten.ItemLinks.Count, 0, i)
        End If
        Model_Changed(bsiModel_Spalten.ItemLinks(i), Nothing)
        dtModel = Nothing

        EnableButtons()

        Const strSQL As String = "midetor_USERS_SEL"
        Dim tb As DataTable = C_Data.Table(strSQL,
            C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
        Dim strSkinName As String = ""
        If tb.Rows.Count <> 0 Then
            strSkinName = tb.Rows(0)("SKIN_NAME").ToString
        End If
        tb = Nothing

        ' GetSelectedIDs is passed as the callback, so the custom ribbon actions for TypIZ act on
        ' the IDs returned for the current grid selection.
        objFormAction.CustomRibbonAction(TypIZ, AddressOf GetSelectedIDs)

        If pAddCaption <> "" Then
            Me.Text = String.Concat(Me.Text, "  ", pAddCaption)
        End If

        ucTA.OnLoading()

        'Formular anzeigen
        Me.ShowDialog()

        'Temp. Table löschen
        C_Data.ExecuteSQL("DROP TABLE #IZ_TA")

        Run = ucTA.IsChanged

        'UserSetting
        c_LetzteWerte.setBitUser(String.Format("TA_Assistant_{0}_MAP", AssistentType), bbiMap.Checked, C_SharedData.ID_User)


    End Function

    ''' <summary>
    ''' In read-only mode both the single and the "all" variants of Add and Delete are hidden;
    ''' otherwise all four are shown.
    ''' </summary>
    Private Sub EnableButtons()
        bbiDel.Visibility = IIf(bolReadOnly = False, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiDelAll.Visibility = bbiDel.Visibility
        bbiAdd.Visibility = IIf(bolReadOnly = False, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiAddAll.Visibility = bbiAdd.Visibility
    End Sub


#Region "Map"

    Private ReadOnly Property MapControl As GMap.NET.WindowsForms.GMapControl
        Get
            Return ucMap.Map
        End Get
    End Property


    ''' <summary>
    ''' Uses the provider stored on the user's row. If that row is missing, an empty provider name
    ''' is passed to SetMapProvider.
    ''' </summary>
    Private Sub InitMap()

        Dim strProvider = ""

        Const strSQL As String = "midetor_USERS_SEL"
        Dim tb As DataTable = C_Data.Table(strSQL,
            C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
        If tb.Rows.Count <> 0 Then
            strProvider = tb.Rows(0)("GMAP_PROVIDER").ToString
        End If
        tb = Nothing

        ucMap.InitMapProvider(C_Map.GetGmapProviders)

        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders())
        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(strProvider)

        MapControl.Position = C_Map.GetDefaultPosition()

        ' The POI overlay is attached once here; later map refreshes reuse this same overlay.
        MapControl.Overlays.Add(olPOI)
        ucMap.SettingsTooltipVisibility = False
        ucMap.IsTooltipVisible = True

        ' Changing the provider on the map writes the new choice back to the user's settings.
        AddHandler ucMap.Map_ProviderChanged, Function(map) C_Map.SetUserMapProvider(map)
        MapControl.CanDragMap = True

    End Sub

#End Region

    ''' <summary>
    ''' Returns a comma-separated list of distinct values of field 1, taken from every selected grid
    ''' row, or "" when no rows are selected.
    ''' </summary>
    Public Function GetSelectedIDs() As String

        Dim TVN As String = tlIZ.FocusedNode.Tag
        Dim retString As String = ""


        Dim ar As New ArrayList
        Dim Selection As String
        Dim subSelection As String
        ' The focused node's Tag is split at the first Separator into a FROM part and a WHERE
        ' part. An empty Tag gives "1=2", a condition that is never true, so no rows match.
        If InStr(TVN, Separator) Then
            Selection = Mid(TVN, 1, InStr(TVN, Separator) - 1)
        Else
            Selection = ""
        End If
        Selection = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), 1, Selection)
        If TVN Is Nothing OrElse TVN = "" Then
            subSelection = "1=2"
        Else


            subSelection = Mid(TVN, InStr(TVN, Separator) + Len(Separator))
        End If
        Dim tb As DataTable
        Dim strCol As String = ""
        strCol = C_Gen.GetColumn(C_Gen.TypGen(TypIZ), 1, False, False, "")

        Selection = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, Selection)

        ' gvData.Tag lists the grid's field IDs separated by ";". The code assumes the i-th ID
        ' belongs to the i-th column of the data row.
        Dim strTAGArr() As String = Split(gvData.Tag, ";")

        ' geht durch alle Einträge im Grid
        Dim rowHandle As Integer
        For Each rowHandle In gvData.GetSelectedRows

            Dim row As DataRow = gvData.GetDataRow(rowHandle)

            Dim strTemp_Selection As String = Selection
            Dim strTemp_subSelection As String = subSelection
            Dim strColumnValue As String
            ' For each field that has a database column, its table is added to the FROM part and
            ' an equality on this row's value is ANDed to the WHERE part, which narrows the query
            ' to this one row.
            For i2 As Integer = 0 To strTAGArr.Length - 1
                strColumnValue = C_Gen.GetColumn(C_Gen.TypGen(TypIZ), strTAGArr(i2), True, True, "")
                If strColumnValue <> "" Then
                    strTemp_Selection = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), strTAGArr(i2), strTemp_Selection)
                    strTemp_subSelection = strTemp_subSelection & " AND " & C_Gen.IsStr(
                        strColumnValue, C_Gen.GetFormat(C_Gen.TypGen(TypIZ), strTAGArr(i2)), row(i2))
                End If
            Next

            ' GROUP BY removes duplicates within a single row's query; the check below removes
            ' duplicates across rows.
            strTemp_subSelection = String.Concat("SELECT ", strCol, " FROM ", strTemp_Selection, " WHERE ",
                                                 strTemp_subSelection, " AND ", strCol, " IS NOT NULL",
                                                 " GROUP BY ", strCol)
            tb = C_Data.Table(strTemp_subSelection)
            For Index As Integer = 0 To tb.Rows.Count - 1
                ' Both the list and the candidate are wrapped in Chr(0), so only whole entries
                ' match. For example, "5,12" becomes "\0" "5\0" "12\0": the candidate "2" is not
                ' found and is appended, giving "5,12,2", while "12" would be skipped.
                If InStr(1, Chr(0) & Join(retString.Split(","), Chr(0)) & Chr(0),
                         Chr(0) & tb.Rows(Index)(0).ToString & Chr(0)) = 0 Then
                    retString = retString &
                            IIf(retString = "", "", ",") &
                            tb.Rows(Index)(0)
                End If
            Next
            tb = Nothing

        Next

        Return retString

    End Function

#Region "Datentransfer"

    ''' <summary>
    ''' Loads the data grid for a tree node's Tag (FROM part, Separator, WHERE part) and then
    ''' redraws the map.
    ''' </summary>
    Private Sub RefreshListView(ByRef pTVNbyRef As String)

        Dim Selection As String
        Dim subSelection As String
        Dim ar As New ArrayList
        If InStr(pTVNbyRef, Separator) Then
            Selection = Mid(pTVNbyRef, 1, InStr(pTVNbyRef, Separator) - 1)
        Else
            Selection = ""
        End If
        If pTVNbyRef Is Nothing OrElse pTVNbyRef = "" Then
            subSelection = "1=2"
        Else
            subSelection = Mid(pTVNbyRef, InStr(pTVNbyRef, Separator) + Len(Separator))
        End If

        ' Split of an empty Tag yields one empty entry. That case triggers the default columns for
        ' TypIZ, which are also written back into gvData.Tag joined by ";".
        Dim strViewTAG As String() = Split(gvData.Tag, ";")
        For i As Integer = 0 To CInt(UBound(strViewTAG))
            ar.Add(strViewTAG(i))
        Next


        If TypIZ <> "" AndAlso ar.Count = 1 AndAlso ar(0) = "" Then
            ar = C_Gen.SetDefaultColumn(TypIZ)
            gvData.Tag = ""
            For i As Integer = 0 To ar.Count - 1
                gvData.Tag = gvData.Tag _
                    & IIf(gvData.Tag = "", "", ";") _
                    & ar(i)
            Next
        End If

        ' Every type first recalculates remaining quantities, then left-joins #IZ_TA on its own
        ' main table and keeps only rows with no match, so IDs already in #IZ_TA drop out of the
        ' list. The join is skipped when there is no FROM part, as for an empty node Tag.
        Select Case AssistentType
            Case "IST_WB", "IST_KUNDE"

                ucTA.RecalculateRestMenge()

                If Selection <> "" Then
                    Selection = Selection & " LEFT JOIN #IZ_TA ON #IZ_TA.ID = VERTRAG_MENGEN.ID"
                    subSelection = subSelection &
                                    If(subSelection = "", "", " AND ") &
                                    " #IZ_TA.ID IS NULL "
                End If
            Case "DC"
                ucTA.RecalculateRestMenge()

                If Selection <> "" Then
                    Selection = Selection & " LEFT JOIN #IZ_TA ON #IZ_TA.ID = ANLIEFERBESTAETIGUNG.ID"
                    subSelection = subSelection &
                                    If(subSelection = "", "", " AND ") &
                                    " #IZ_TA.ID IS NULL "
                End If
            Case "BM"

                ucTA.RecalculateRestMenge()

                If Selection <> "" Then
                    Selection = Selection & " LEFT JOIN #IZ_TA ON #IZ_TA.ID = BEREITSMELDUNG.ID"
                    subSelection = subSelection & _
                                    If(subSelection = "", "", " AND ") & _
                                    " #IZ_TA.ID IS NULL "
                End If
        End Select

        ' ucMap.Tag is False while the grid loads and True afterwards. The map is then redrawn
        ' once explicitly.
        ucMap.Tag = False
        C_Gen.LoadListView(True, ar, TypIZ, Selection, subSelection, gcData, cbMain, SelFieldID, True, True)
        ucMap.Tag = True

        'zeichnet die Orte in die Karte ein
        RefreshMap()
    End Sub

    ''' <summary>
    ''' The map is also redrawn whenever the grid's data source or row count changes.
    ''' </summary>
    Private Sub gvData_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvData.DataSourceChanged
        RefreshMap()
    End Sub
    Private Sub gvData_RowCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvData.RowCountChanged
        RefreshMap()
    End Sub
    ''' <summary>
    ''' A negative row handle means no data row is focused, so 0 is passed. Otherwise "0" is put in
    ''' front of IZ_SEL_ID, so an empty ID still gives "0".
    ''' </summary>
    Private Sub gvData_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        If Not IsMapVisible() Then Exit Sub

        If gvData.FocusedRowHandle < 0 Then
            SelectGeoObject(0)
        Else
            SelectGeoObject(String.Concat("0", gvData.GetDataRow(gvData.FocusedRowHandle)("IZ_SEL_ID").ToString))
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the tree with one root node whose Tag is "" and clears the grid columns. When a
    ''' level list exists, it loads and expands the children.
    ''' </summary>
    Private Sub RefreshTreeView()

        tlIZ.Columns(0).Caption = ""
        LoadMapData("")


        Dim RootNode As TreeListNode
        Dim tlChildNode As TreeListNode

        ' With no saved level list, every assistant type falls back to level "2".
        If tlIZ.Tag = "" Then
            Select Case AssistentType
                Case "BM"
                    tlIZ.Tag = "2"
                Case "DC"
                    tlIZ.Tag = "2"
                Case Else
                    tlIZ.Tag = "2"
            End Select
        End If


        If tlIZ.Tag <> "" Then
            ' The column header joins the captions of the level fields in order, separated by " \
            ' ". For example, Tag "2;5" gives "caption of 2 \ caption of 5". IDs missing from
            ' cbMain are skipped.
            Dim strViewsTAG As String() = Split(tlIZ.Tag, ";")
            For i As Integer = 0 To CInt(UBound(strViewsTAG))
                For j As Integer = 0 To CInt(cbMain.Columns.Count - 1)
                    If cbMain.Columns(j).ColumnID.ToString = strViewsTAG(i).ToString Then
                        tlIZ.Columns(0).Caption = tlIZ.Columns(0).Caption _
                                & IIf(tlIZ.Columns(0).Caption = "", "", " \ ") & cbMain.Columns(j).Caption.ToString
                        Exit For
                    End If
                Next
            Next
        End If

        ' Begin and EndUnboundLoad batch the clearing and the appending, so the tree updates once.
        tlIZ.BeginUnboundLoad()

        tlIZ.Show()
        tlIZ.Nodes.Clear()
        RootNode = Nothing
        tlChildNode = Nothing
        gvData.Columns.Clear()

        ' Passing Nothing as the parent makes this a top-level node. Its empty Tag makes
        ' RefreshListView use "1=2", so no rows are returned when it is queried.
        RootNode = tlIZ.AppendNode(New Object() {ColString.Item("223")}, tlChildNode)
        RootNode.HasChildren = tlIZ.Tag <> ""
        RootNode.Tag = ""

        tlIZ.EndUnboundLoad()

        If tlIZ.Tag <> "" Then
            LoadTreeviewNode(RootNode)
            RootNode.Expanded = True
        End If

    End Sub
End Class
