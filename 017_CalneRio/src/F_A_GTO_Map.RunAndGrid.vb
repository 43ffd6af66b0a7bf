' Lists the records of one database table in a grid and draws their stored geometries on a map,
' with the grid's columns built at run time from field metadata for that table. Run stores the
' table name, builds the grid through RefreshGrid and shows the form modally; RefreshGrid finishes
' by calling RefreshGmap, which loads geo objects for every grid row into gOverlay. Moving the
' focused row selects the matching map object and resets the ribbon buttons. Edit, delete and
' import handlers change data through other forms or helpers, then reload the grid or the map.
' TableName, lFields, bolChange and the gvData.Tag flag are shared across these methods.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports GMap.NET.WindowsForms
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports LanviVo.C_Position
Imports LanviVo.C_SharedData
Imports CalbeTra
Imports JalviVia
Imports JalviVia.C_PrintXtra
Imports ValvaLia
Imports DorlaVex
Imports WfpLocCore.C_Loc
Imports WfpNGgen

Partial Public Class F_A_GTO_Map
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reads ucMap.Map on every access, so callers always get the map currently hosted by the user
    ''' control.
    ''' </summary>
    Private ReadOnly Property MapControl As GMapControl
        Get
            MapControl = ucMap.Map
        End Get
    End Property
    ''' <summary>
    ''' TableName must be set before RefreshGrid, because both the metadata query and the data query
    ''' are built from it. Returns bolChange, which any handler sets after a successful write while
    ''' the modal dialog is open.
    ''' </summary>
    Public Function Run(pReadOnly As Boolean, pIdGTO As Integer, pTabele As String) As Boolean
        bolReadOnly = pReadOnly
        TableName = pTabele
        gvMem = New C_GridView_Menu(gvData)
        LoadFormStrings(Me, True)

        ' These keyed strings supply the captions for the user, ACL and date columns and the
        ' suffix for lookup columns, so they must be loaded before RefreshGrid runs.
        ColString = LoadColString(1, "60,61,62,63,90,91,1071,214", "")
        Dim objAction As New C_FormAction(Me)
        objAction.InitCustomActionMenu()
        InitGMap()

        ' The interpolated string is converted to the Integer parameter, so an id of 42 becomes
        ' "042" and then 42.
        RefreshGrid($"0{pIdGTO}")
        EnableButtons(True)
        InitModelle_Spalten(-1, 0)
        objAction.CustomRibbonAction("GTO_DATA", AddressOf GetSelectedIDs)


        ' When no saved layout is restored, the columns are sized to their contents instead.
        If Not LoadFormDX(Me, Name & "_" & TableName, {gcData}) Then gvData.BestFitColumns()

        ' Sets the caption of each column found in lFields again after the saved layout is
        ' applied; the visibility read first is written back only when it was already False.
        Dim bVisible As Boolean = True
        For i As Integer = 0 To gvData.Columns.Count - 1
            bVisible = gvData.Columns(i).Visible
            If ColumnGridCaption(gvData.Columns(i)) Then
                If bVisible = False Then gvData.Columns(i).Visible = False
            End If

        Next

        loaddx($"0{bsiModel_Spalten.Name}", False)
        bolRun = False
        ' ShowDialog blocks until the form closes, so Run returns only after the user has
        ' finished.
        ShowDialog()

        Run = bolChange
    End Function
    ''' <summary>
    ''' Serves as the callback for the "GTO_DATA" ribbon action. It returns 0 when no row is
    ''' focused, otherwise "0" followed by the ID, e.g. ID 17 gives "017".
    ''' </summary>
    Public Function GetSelectedIDs() As String
        If gvData.FocusedRowHandle < 0 Then
            GetSelectedIDs = 0
        Else
            GetSelectedIDs = "0" & gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
        End If
    End Function
    ''' <summary>
    ''' Edit and delete need a writable form and a focused row. The geometry buttons copy the edit
    ''' button's state. Passing False disables every button, blocks filtering and hides the filter
    ''' panel.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiKMLFlaeche.Enabled = bbiBearbeiten.Enabled
        bbiGeoShapeImport.Enabled = bbiBearbeiten.Enabled
        bbiFlaecheDel.Enabled = bbiBearbeiten.Enabled

        bbiAddPOI.Enabled = bbiBearbeiten.Enabled
        bbiAddLine.Enabled = bbiBearbeiten.Enabled
        bbiAddPolygon.Enabled = bbiBearbeiten.Enabled
        bbiAddText.Enabled = bbiBearbeiten.Enabled

        If pValue Then gvData.Focus()
        gvMem.SetValue(pValue)
        gvData.OptionsCustomization.AllowFilter = pValue

        gvData.OptionsView.ShowFilterPanelMode = If(pValue, ShowFilterPanelMode.Default, ShowFilterPanelMode.Never)
    End Sub

    ''' <summary>
    ''' Works in two passes. The first reads the field metadata for TableName into lFields and
    ''' collects the joins. The second builds the data SELECT from lFields, binds it, and refocuses
    ''' the row whose ID equals pIdSelected.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pIdSelected As Integer)
        ' ISNULL maps a missing LDNR to 10000, so fields without an order number come after the
        ' numbered ones, with ties broken by ID.
        Dim strSQL As String = " SELECT " &
                                    "GEO_TYP_OBJECT_FIELD.ID," &
                                    "GEO_TYP_OBJECT_FIELD.FIELD_NAME_LOGIC," &
                                    "GEO_TYP_OBJECT_FIELD.FIELD_NAME_PHYSICAL," &
                                    "GEO_TYP_OBJECT_FIELD.DATA_TYPE," &
                                    "GEO_TYP_OBJECT_FIELD.IST_FK," &
                                    "GEO_TYP_OBJECT_FIELD.FK_TYP_T_GEO_TYP_RELTABLE," &
                                    "GEO_TYP_OBJECT_FIELD.PFLICHT," &
                                    "ISNULL(GEO_TYP_OBJECT_FIELD.LDNR,10000) as LDNR," &
                                    "GEO_TYP_OBJECT_FIELD.IST_SYSTEM," &
                                    "GEO_TYP_OBJECT_FIELD.FK_NAME_T_GEO_TYP_RELTABLE " &
                                " FROM GEO_TYP_OBJECT_FIELD" &
                                $" WHERE GEO_TYP_OBJECT_FIELD.ID_GEO_TYP_OBJECT_TABLE = (SELECT ID FROM GEO_TYP_OBJECT_TABLE WHERE TABLE_NAME_PHYSICAL = '{TableName}')" &
                                " ORDER BY LDNR,ID"
        Dim Columns As String = ""
        Dim Joins As String = ""
        ' ID is always the first entry and carries "ID" as its alias, so it is the first result
        ' column and ORDER BY 1 sorts by it.
        lFields = New List(Of MyList) From {
            New MyList("ID", 0, $"{TableName}.ID", "ID")
        }

        Dim tblFields As DataTable = C_Data.Table(strSQL)
        For i As Integer = 0 To tblFields.Rows.Count - 1
            Dim FIELD_NAME_PHYSICAL As String = tblFields.Rows(i)("FIELD_NAME_PHYSICAL").ToString
            Dim FIELD_NAME_LOGIC As String = tblFields.Rows(i)("FIELD_NAME_LOGIC").ToString
            ' The metadata row for ID is skipped because ID was already added above.
            If FIELD_NAME_PHYSICAL = "ID" Then Continue For
            ' The four known foreign keys show the KURZ value of USERS or ACL under a keyed
            ' caption. Any other foreign key gets two columns, KURZ and LANG, from
            ' T_GEO_TYP_RELTABLE under the alias T_GEO_<field>. A foreign key whose
            ' FK_NAME_T_GEO_TYP_RELTABLE is null produces no column.
            If CBool(tblFields.Rows(i)("IST_FK")) Then
                Select Case FIELD_NAME_PHYSICAL
                    Case "ID_USERS"
                        lFields.Add(New MyList(ColString("60"), CInt(tblFields.Rows(i)("ID").ToString), "USERS.KURZ"))
                        ' The {0} placeholder is filled with TableName by String.Format when the
                        ' data query is assembled; the generic join further down inserts TableName
                        ' directly.
                        Joins &= vbCrLf & "LEFT JOIN USERS ON USERS.ID = {0}.ID_USERS"

                    Case "ID_USERS_ANDERUNG"
                        lFields.Add(New MyList(ColString("61"), CInt(tblFields.Rows(i)("ID").ToString), "USERS_ANDERUNG.KURZ"))
                        Joins &= vbCrLf & "LEFT JOIN USERS USERS_ANDERUNG ON USERS_ANDERUNG.ID = {0}.ID_USERS_ANDERUNG"

                    Case "ID_ACL_ORG"
                        lFields.Add(New MyList(ColString("91"), CInt(tblFields.Rows(i)("ID").ToString), "ACL_ORG.KURZ"))
                        Joins &= vbCrLf & "LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = {0}.ID_ACL_ORG"

                    Case "ID_ACL"
                        lFields.Add(New MyList(ColString("90"), CInt(tblFields.Rows(i)("ID").ToString), "ACL.KURZ"))
                        Joins &= vbCrLf & "LEFT JOIN ACL ON ACL.ID = {0}.ID_ACL"
                    Case Else
                        If Not IsDBNull(tblFields.Rows(i)("FK_NAME_T_GEO_TYP_RELTABLE")) Then
                            Dim relalis As String = $"T_GEO_{FIELD_NAME_PHYSICAL}"
                            lFields.Add(New MyList(FIELD_NAME_LOGIC, CInt(tblFields.Rows(i)("ID").ToString), $"{relalis}.KURZ"))
                            ' The second column is captioned with the field's logic name followed
                            ' by the keyed suffix string.
                            lFields.Add(New MyList($"{FIELD_NAME_LOGIC} " & ColString("1071"), CInt(tblFields.Rows(i)("ID").ToString), $"{relalis}.LANG"))
                            Joins &= vbCrLf & $" LEFT JOIN T_GEO_TYP_RELTABLE {relalis} ON {relalis}.ID = {TableName}.{FIELD_NAME_PHYSICAL}"
                        End If
                End Select
            Else
                Select Case FIELD_NAME_PHYSICAL
                    Case "DATUM"
                        lFields.Add(New MyList(ColString("62"), CInt(tblFields.Rows(i)("ID").ToString), $"{TableName}.DATUM"))
                    Case "DATUM_ANDERUNG"
                        lFields.Add(New MyList(ColString("63"), CInt(tblFields.Rows(i)("ID").ToString), $"{TableName}.DATUM_ANDERUNG"))
                    Case Else
                        lFields.Add(New MyList(FIELD_NAME_LOGIC, CInt(tblFields.Rows(i)("ID").ToString), $"{TableName}.{FIELD_NAME_PHYSICAL}"))
                End Select

            End If
        Next
        tblFields = Nothing
        For i As Integer = 0 To lFields.Count - 1
            ' When no alias is given, the alias is derived from the column expression, e.g.
            ' "USERS.KURZ" becomes "USERS_KURZ". That alias is both the SQL column name and the
            ' grid FieldName that ColumnGridCaption matches against.
            If lFields(i).TagParent = "" Then lFields(i).TagParent = Replace(lFields(i).Tag, ".", "_")
            Columns &= If(Columns = "", "", ",") & lFields(i).Tag & " " & lFields(i).TagParent & vbCrLf
        Next

        ' Mid(..., 6) drops the first five characters of the condition returned by
        ' C_Selection.ACL_ORG before placing it after WHERE.
        strSQL = "SELECT " & Columns & " FROM " & TableName & vbCrLf &
            String.Format(Joins, TableName) & vbCrLf &
            " WHERE " & Mid(C_Selection.ACL_ORG(TableName, ID_ACL), 6) &
            " ORDER BY 1"
        gOverlay.Clear()
        ' While Tag is False, FocusedRowChanged does not touch the map, so rebinding the data
        ' source does not trigger map selections. It is set back to True just before RefreshGmap.
        gvData.Tag = False
        gcData.DataSource = C_Data.Table(strSQL)
        With gvData

            For i As Integer = 0 To .Columns.Count - 1
                ColumnGridCaption(.Columns(i))
            Next

        End With
        gvData.ClearGrouping()
        gcData.ForceInitialize()
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False

        If pIdSelected <> 0 Then
            ' iRowHandle is still 0 here, so the search starts at the first row. Integer.MinValue
            ' means no row shows that ID, and the focus is then left as it is.
            Dim iRowHandle As Integer = gvData.LocateByDisplayText(iRowHandle, gvData.Columns("ID"), pIdSelected)
            If iRowHandle <> Integer.MinValue Then gvData.FocusedRowHandle = iRowHandle
        End If
        gvData.Tag = True
        RefreshGmap()
    End Sub
    ''' <summary>
    ''' Returns True and sets the caption when some lFields entry's alias equals the column's
    ''' FieldName; otherwise leaves the column unchanged.
    ''' </summary>
    Private Function ColumnGridCaption(ByVal pGridColumnByRef As GridColumn) As Boolean
        Dim foundField = lFields.FirstOrDefault(Function(fi) fi.TagParent = pGridColumnByRef.FieldName)
        If foundField Is Nothing Then
            Return False
        Else
            pGridColumnByRef.Caption = foundField.Name
        End If
        Return True
    End Function
    ''' <summary>
    ''' Rebuilds the overlay from the IDs of the rows that remain under the grid's current filter.
    ''' Only rows that have a non-null geometry in GEO_POSITION are loaded. The filter text is saved
    ''' to LastFilter first.
    ''' </summary>
    Private Sub RefreshGmap(Optional zoomToAll As Boolean = False)
        LastFilter = gvData.FilterPanelText
        ' All overlays are removed and gOverlay is cleared and added again, so no objects from an
        ' earlier load stay on the map.
        MapControl.Overlays.Clear()
        gOverlay.Clear()
        MapControl.Overlays.Add(gOverlay)

        WaitCursor.Show(Me)
        Dim listOfIDS As New List(Of String)
        For i As Integer = 0 To gvData.DataRowCount - 1
            listOfIDS.Add(gvData.GetDataRow(i)("ID").ToString)
        Next

        ' The IDs go in as one comma-separated parameter that SPLIT turns into a set. The geometry
        ' is sent as binary with its SRID, along with flags for whether a symbol and a picture are
        ' present.
        Dim sql As String = " SELECT A.ID ID_TABLE_GEO, A.GTO_ID ID_TABLE, A.ID_GEO_POSITION , " &
            "ISNULL(A.TOOLTIP,T_GEO_SIGNATURE.LANG) INFO , " &
            "A.BESCHREIBUNG NAME  , " &
            "A.TYP , " &
            "A.SYMBOL  , " &
            "UPPER(GP.GEO.MakeValid().STGeometryType()) TYP_GEO , " &
            "GP.GEO.STAsBinary() GEO_BINARY , " &
            "GP.GEO.STSrid  AS SRID , " &
            "CASE WHEN A.SYMBOL IS NOT NULL THEN 1 ELSE 0 END IS_SYMBOL, " &
            "CASE WHEN A.POI_PICTURE IS NOT NULL THEN 1 ELSE 0 END AS IS_IMAGE, " &
            "A.POI_PICTURE , " &
            "A.ID_T_GEO_SIGNATURE   " &
        $"FROM GEO_GTO_KARTE A   LEFT JOIN GEO_POSITION GP ON GP.ID = A.ID_GEO_POSITION   LEFT JOIN T_GEO_SIGNATURE  ON T_GEO_SIGNATURE.ID = A.ID_T_GEO_SIGNATURE  WHERE GP.GEO IS NOT NULL  AND  GTO_TABLE_NAME = '{TableName}' AND A.GTO_ID IN ( SELECT ID FROM SPLIT(@IDs ))"

        Dim liste As String = ""
        ' Lists of more than 500 IDs are sent in batches of 400, each loaded into the same
        ' overlay; e.g. 1,050 IDs give batches of 400, 400 and 250. A list of 1 to 500 IDs goes as
        ' one query, and an empty list runs no query.
        If listOfIDS.Count > 500 Then
            Dim ListIDs As New List(Of String)
            For i As Integer = 0 To listOfIDS.Count - 1
                ListIDs.Add(listOfIDS(i))
                If ListIDs.Count = 400 Or i = listOfIDS.Count - 1 Then
                    liste = Join(ListIDs.ToArray, ",")
                    c_geo_typ_object.LoadGeoObjects(C_Data.Table(sql, New SqlParameter() {C_Data.ParBindNVarCh("IDs", liste.Length, liste)}), gOverlay)
                    ListIDs = New List(Of String)
                End If
            Next
        ElseIf listOfIDS.Count > 0 Then
            liste = Join(listOfIDS.ToArray, ",")
            c_geo_typ_object.LoadGeoObjects(C_Data.Table(sql, New SqlParameter() {C_Data.ParBindNVarCh("IDs", liste.Length, liste)}), gOverlay)
        End If
        ' When nothing was drawn, the map falls back to zoom 12 at the default position, and
        ' zoomToAll is ignored.
        If gOverlay.Markers.Count > 0 Or
           gOverlay.Polygons.Count > 0 Or
           gOverlay.Routes.Count > 0 Then
            If gvData.FocusedRowHandle >= 0 Then SelectGeoObject(gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString)
            If zoomToAll Then MapControl.ZoomAllGeoObjects()
        Else
            MapControl.Zoom = 12
            MapControl.Position = C_Map.GetDefaultPosition()
        End If

        WaitCursor.Close()


    End Sub
    ''' <summary>
    ''' The focused ID is written as "0" plus the ID and converted to Integer, so it stays 0 when no
    ''' row is focused. The map is updated only when Tag is True, while the buttons are reset on
    ''' every focus change.
    ''' </summary>
    Private Sub gvData_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        Dim Id As Integer = 0
        With gvData.GetDataRow(gvData.FocusedRowHandle)
            If gvData.FocusedRowHandle >= 0 Then Id = $"0{.Item("ID").ToString}"
        End With
        If gvData.Tag = True Then
            WaitCursor.Show(Me)
            SelectGeoObject(Id)
            WaitCursor.Close()
        End If
        EnableButtons(True)
    End Sub
    ''' <summary>
    ''' Id starts at 0 and is handed to F_A_GTO.Run. RefreshGrid focuses a row only when Id is
    ''' nonzero when it reaches that call.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim Id As Integer = 0
        Dim objA_GTO As New F_A_GTO
        Dim bChanged As Boolean = objA_GTO.Run(TableName, bolReadOnly, Id)
        objA_GTO.Dispose()
        If bChanged Then
            RefreshGrid(Id)
            bolChange = True
        End If
    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Dim Id As String
        If gvData.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        Else
            Id = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
        End If

        Dim objA_mph As New F_A_GTO
        ' The string Id is converted to Integer when passed to RefreshGrid, which then refocuses
        ' the edited row.
        Dim bChanged As Boolean = objA_mph.Run(TableName, bolReadOnly, Id)
        objA_mph.Dispose()
        If bChanged Then
            RefreshGrid(Id)
            bolChange = True
        End If

    End Sub
    ''' <summary>
    ''' C_Delete.FREIOBJEKTE has to succeed before the row is removed from the bound table. The row
    ''' that gets focus after the removal provides the ID to refocus, or 0 if none is left.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If gvData.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If

        Dim Id As Integer = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
        If C_Delete.FREIOBJEKTE(Id, TableName) Then
            gvData.GetFocusedDataRow.Delete()
            ' Pending window messages are processed before FocusedRowHandle is read for the new
            ' focus.
            Application.DoEvents()
            With gvData.GetDataRow(gvData.FocusedRowHandle)
                If gvData.FocusedRowHandle < 0 Then Id = 0 Else Id = $"0{.Item("ID").ToString}"
            End With
            bolChange = True
            RefreshGrid(Id)
            EnableButtons(True)
        End If

    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
    ''' <summary>
    ''' Filters and find text are cleared before the layout is saved, so they are not stored with
    ''' it. The map provider's tag is stored for the current user.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        gvData.ClearColumnsFilter()
        gvData.FindFilterText = ""
        SaveFormDX(Me, Name & "_" & TableName, {gcData})
        C_Data.ExecuteSQL($"UPDATE USERS SET GMAP_PROVIDER ='{MapControl.MapProvider.MapTag}' WHERE ID={ID_User}")
    End Sub
    ''' <summary>
    ''' One handler serves every export format; e.Item tells the shared export routine which format
    ''' was chosen.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick,
                                                                                                    bbiExportToXLSX.ItemClick,
                                                                                                    bbiExportToMHT.ItemClick, bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiexportToHTML.ItemClick
        LanviVo.c_grid.Export(gcData, gvData, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        DruckPreview(gcData, Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Control.MousePosition)
    End Sub
    ''' <summary>
    ''' A successful KML import refreshes only the map; the grid rows do not change.
    ''' </summary>
    Private Sub bbiKMLFlaeche_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKMLFlaeche.ItemClick
        If gvData.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If
        Dim pId As Integer = "0" & gvData.GetDataRow(gvData.FocusedRowHandle)("ID")

        If c_geo_typ_object.ImportGeoData_KML(Me, pId, TableName) = True Then
            bolChange = True
            RefreshGmap()
        End If
    End Sub
    Private Sub bbiGeoShapeImport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGeoShapeImport.ItemClick
        If gvData.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If
        Dim pId As String = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString

        If c_geo_typ_object.ImportGeoData_Shape(Me, pId, TableName) = True Then
            bolChange = True
            RefreshGmap()
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, removes the map link rows for the focused record and the positions they
    ''' point to, within one transaction that is rolled back and reported on any exception.
    ''' </summary>
    Private Sub bbiFlaecheDel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiFlaecheDel.ItemClick
        If gvData.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If
        Dim pId As Integer = gvData.GetDataRow(gvData.FocusedRowHandle)("ID")
        If C_MssgBox.Meldung("SI-SD-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
            C_Data.BeginTransaction()
            Try
                ' The position IDs are read before the link rows are deleted, because the delete
                ' removes the rows that hold them.
                Dim tbl As DataTable = C_Data.Table($"SELECT ID_GEO_POSITION FROM GEO_GTO_KARTE WHERE GTO_ID =0{pId} AND GTO_TABLE_NAME = @GTO_TABLE_NAME", C_Data.ParBindNVarCh("GTO_TABLE_NAME", 50, TableName))
                C_Data.ExecuteSQL($"DELETE GEO_GTO_KARTE WHERE GTO_ID =0{pId} AND GTO_TABLE_NAME = @GTO_TABLE_NAME", C_Data.ParBindNVarCh("GTO_TABLE_NAME", 50, TableName))
                For i As Integer = 0 To tbl.Rows.Count - 1
                    C_Data.ExecuteSQL("DELETE FROM GEO_POSITION WHERE ID =0" & tbl.Rows(i)(0))
                Next
                bolChange = True
                C_Data.Commit()
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
                C_Data.Rollback()
            End Try

            ' RefreshGrid reloads the rows, refocuses this record and, through RefreshGmap,
            ' redraws the map.
            RefreshGrid($"0{pId}")

        End If
    End Sub
End Class
