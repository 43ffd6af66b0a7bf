' Runs the T_QUASATOR dialog of this form. Three public entry points (selection help, one geo
' position, plain editing) set up state and all call one private Run, which loads the grid and the
' map, shows the form modally and reports whether a site was chosen. Run stores its arguments in
' form fields that EnableButtons and RefreshGrid read later, so those fields must be set before
' either method runs. EnableButtons switches the ribbon and edit groups between browse mode (True)
' and edit mode (False). RefreshGrid reloads the rows from a stored procedure, can focus one row
' by ID, and redraws the map overlay.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports CalbeTra
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Imports WfpLocCore
Imports DorlaVex
Imports LanreTo
Imports WfpMapCore
Imports ZenroRa
Imports ObraBex
Imports JaldeRio
Imports GalleZa
Imports WfpDxZoomChart
Imports ValvaLia
Imports GMap.NET
Imports JalviVia
Imports WfpGUtilCore.C_GIS
Imports GMap.NET.MapProviders

Partial Public Class F_A_T_QUASATOR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Shortcut to the GMap control hosted inside ucMap.
    ''' </summary>
    Private ReadOnly Property MapControl As GMap.NET.WindowsForms.GMapControl
        Get
            Return ucMap.Map

        End Get
    End Property

    ''' <summary>
    ''' Opens the dialog in selection mode. A nonzero pIdAcl is also kept in IdAclFromHab. Returns
    ''' True only when a site was chosen, and then writes its ID back into pIdTQuasatorByRef.
    ''' </summary>
    Public Function RunHelp(ByRef pIdTQuasatorByRef As String, pIdAdr As String, pIdAcl As Integer) As Boolean
        IdAcl = pIdAcl
        If pIdAcl <> 0 Then
            IdAclFromHab = pIdAcl
        End If
        ' Read-only here comes from the user's rights on the T_QUASATOR node, not from the caller.
        Return Run(LanviVo.C_Rights.IsNodeReadOnly("T_QUASATOR"), pIdTQuasatorByRef, pIdAdr, "", True)
    End Function

    ''' <summary>
    ''' Opens the dialog for one geo position. Without an As clause, the result comes back as an
    ''' Object that holds Run's Boolean.
    ''' </summary>
    Public Function RunGis(pReadOnly As Boolean, pIdGeoPosition As String)
        Return Run(pReadOnly, "", "", pIdGeoPosition, False)
    End Function

    Public Function Run(pReadOnly As Boolean) As Boolean
        Run = False

        ' Plain editing takes the ACL from the session, while RunHelp takes it from its caller.
        IdAcl = LanviVo.C_SharedData.ID_ACL
        Return Run(pReadOnly, "", "", "", False)
    End Function

    Private Function Run(pReadOnly As Boolean, ByRef pIdTQuasatorByRef As String, pIdAdr As String,
                         pIdGeoPosition As String, pHelp As Boolean) As Boolean
        ' These fields are read later by EnableButtons, RefreshGrid and the geo lookup below, so
        ' they are set first.
        IdTQuasator = pIdTQuasatorByRef
        bolReadOnly = pReadOnly
        bolHelp = pHelp
        IdAdr = pIdAdr
        IdGeoPosition = pIdGeoPosition

        Me.gvMem = New C_GridView_Menu(gvQuasator)
        C_Loc.LoadFormStrings(Me, True)

        Dim cFA = New C_FormAction(Me)
        cFA.InitCustomActionMenu()

        ColString = C_Loc.LoadColString(0, "214,1111,1160,1240,1296,3466,2763", "")

        alDelMapObj = New ArrayList
        ' The owner field is mandatory when the option PFLICHT_QUASATOR_ADR_WB is nonzero, and the
        ' address lock further down depends on this flag.
        uchWaldbesitzer.ValueRequired = LanviVo.C_Optionen.GetNumber("PFLICHT_QUASATOR_ADR_WB") <> 0

        InitGMap()
        RefreshEingabePlicht()

        ' Prefixing "0" turns an empty ID into "0", which converts to 0 and focuses no row. An ID
        ' of "42" becomes "042", which converts to 42.
        RefreshGrid(0 & pIdTQuasatorByRef)
        EnableButtons(True)

        bAusWahl = False
        InitModelle_Spalten(-1, 0)

        If IdGeoPosition <> "" Then
            Dim lngIdGeo As Long
            ' A non-numeric position ID leaves lngIdGeo at 0.
            Long.TryParse(IdGeoPosition, lngIdGeo)
            Dim dt As DataTable =
                DorlaVex.C_Data.Table(
                    " SELECT WO.ID_T_QUASATOR " &
                    " FROM GEO_POSITION GP " &
                    " LEFT JOIN T_QUASATOR_GEO WO ON " &
                    " WO.ID_GEO_POSITION = GP.ID " &
                    " WHERE GP.ID=" & lngIdGeo)
            ' The LEFT JOIN returns a row with an empty ID when the position exists but is linked
            ' to no site, and then a new record is started. When no row comes back at all, the
            ' position was not found and nothing happens.
            If dt.Rows.Count > 0 Then
                If dt.Rows(0)("ID_T_QUASATOR").ToString <> "" Then
                    RefreshGrid(0 & dt.Rows(0)("ID_T_QUASATOR").ToString)
                    EnableButtons(True)
                Else
                    bbiNeu.PerformClick()
                End If
            End If
        End If

        ' When the field is mandatory, an owner supplied by the caller cannot be changed.
        If IdAdr <> "" And uchWaldbesitzer.ValueRequired Then uchWaldbesitzer.ValueLock = True

        If bolHelp = True Then
            ' The form is renamed before LoadFormDX, so that call sees the help form under its own
            ' name.
            Me.Name = "F_QUASATOR_HELP"
        End If
        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcQuasator})

        Dim bVisible As Boolean = True
        ' ColumnGridCaption may change a column's visibility. When it returns True, a column that
        ' was hidden before the call is hidden again.
        For i As Integer = 0 To gvQuasator.Columns.Count - 1
            bVisible = gvQuasator.Columns(i).Visible
            If Me.ColumnGridCaption(gvQuasator.Columns(i)) Then If Not bVisible Then gvQuasator.Columns(i).Visible = False
        Next

        If LanviVo.c_LetzteWerte.getBitUser("GMAP_QUASATOR_SHOW", LanviVo.C_SharedData.ID_User) Then tgsShowMap.Checked = True

        loaddx(0 & bsiModel_Spalten.Name, False)
        bolRun = False
        ' This call blocks until the form closes, and the result is whatever bAusWahl holds at
        ' that point.
        Me.ShowDialog()
        Run = bAusWahl

        If bAusWahl Then
            ' Writes back the ID of the first selected row.
            pIdTQuasatorByRef = gvQuasator.GetDataRow(gvQuasator.GetSelectedRows(0))("ID")
        End If
    End Function

    ''' <summary>
    ''' pValue True means browse mode and False means edit mode. Group boxes, Save and Cancel are
    ''' enabled only while editing, and row actions need a writable form and a focused row (handle
    ''' &gt;= 0).
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        '.................Buttons aktivieren oder deaktivieren
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcQuasators)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcFrei)
        bbiNeu.Enabled = (Not bolReadOnly) And pValue
        bbiCopy.Enabled = (Not bolReadOnly) And pValue And gvQuasator.FocusedRowHandle >= 0

        bbiBearbeiten.Enabled = (Not bolReadOnly) And pValue And gvQuasator.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = (Not bolReadOnly) And pValue And gvQuasator.FocusedRowHandle >= 0
        bbiCopy.Enabled = (Not bolReadOnly) And pValue And gvQuasator.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        If Not bolHelp Then
            bbiAuswahl.Visibility = BarItemVisibility.Never
            CType(gvQuasator.OptionsFind, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFind).AlwaysVisible = False
        End If
        bbiAuswahl.Enabled = pValue And bolHelp And gvQuasator.FocusedRowHandle >= 0
        bbiQGIS.Enabled = Not bolReadOnly And pValue And Not bolHelp And gvQuasator.FocusedRowHandle >= 0
        ' The QGIS button is visible only when the QGIS licence count is above zero.
        bbiQGIS.Visibility = If(LanviVo.C_SharedData.Lizenz("QGIS") > 0, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiQGISFlaeche.Enabled = Not bolReadOnly And pValue And Not bolHelp And gvQuasator.FocusedRowHandle >= 0 And IdGeoPosition <> ""
        bbiKMLFlaeche.Enabled = Not bolReadOnly And pValue And Not bolHelp And gvQuasator.FocusedRowHandle >= 0
        bbiGeoShapeImport.Enabled = bbiKMLFlaeche.Enabled
        ' AndAlso stops GetDataRow from being called with a negative handle. Deleting areas also
        ' requires GEO_CNT > 0 on the focused row.
        bbiFlaecheDel.Enabled = bbiKMLFlaeche.Enabled AndAlso gvQuasator.FocusedRowHandle >= 0 _
            AndAlso gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)("GEO_CNT") > 0

        ' The map drawing tools follow the state of the edit button.
        bbiAddPOI.Enabled = bbiBearbeiten.Enabled
        bbiAddLine.Enabled = bbiBearbeiten.Enabled
        bbiAddPolygon.Enabled = bbiBearbeiten.Enabled
        bbiAddText.Enabled = bbiBearbeiten.Enabled

        bbiExportMap.Enabled = Not bbiSpeichern.Enabled
        rpgKartenfunktionen.Visible = tgsShowMap.Checked
        ' Hiding the map collapses the split container to the grid panel only.
        scc.PanelVisibility = If(tgsShowMap.Checked = False, SplitPanelVisibility.Panel1, SplitPanelVisibility.Both)

        If pValue Then gvQuasator.Focus()
        bbiQuasatorPlanung.Enabled = pValue And gvQuasator.FocusedRowHandle >= 0
        gvMem.SetValue(pValue)
        gvQuasator.OptionsCustomization.AllowFilter = pValue
        ' Filtering and the filter panel are switched off while editing.
        CType(gvQuasator.OptionsView, ColumnViewOptionsView).ShowFilterPanelMode = If(pValue, ShowFilterPanelMode.[Default], ShowFilterPanelMode.Never)
    End Sub

    Private Sub RefreshEingabePlicht()
        LanreTo.C_Controls.RefreshEingabePlicht(Me.Controls, "KATALOG", "xtpT_QUASATOR")
    End Sub

    ''' <summary>
    ''' A pIdQuasatorSelected of 0 focuses no row.
    ''' </summary>
    Private Sub RefreshGrid(pIdQuasatorSelected As Integer)
        Dim intIdAdr As Integer
        ' An empty address ID is passed to the procedure as 0.
        If IdAdr = "" Then
            intIdAdr = 0
        Else
            intIdAdr = CInt(IdAdr)
        End If

        ''.........................aufbereitung für Darstellung auf der Karte
        gOverlay.Clear()

        Dim dt As DataTable =
            DorlaVex.C_Data.Table("wfp_T_QUASATOR_SEL", New Microsoft.Data.SqlClient.SqlParameter() {
                                    DorlaVex.C_Data.ParBindInt32("pID_ADR", intIdAdr),
                                    DorlaVex.C_Data.ParBindInt32("pID_ACL", IdAcl),
                                    DorlaVex.C_Data.ParBindInt32("IST_HELP", If(bolHelp, 1, 0))})
        gcQuasator.DataSource = dt
        C_Loc.LoadColString(2, "989", "")
        With gvQuasator
            For i As Integer = 0 To .Columns.Count - 1
                Me.ColumnGridCaption(.Columns(i))
            Next
        End With
        gvQuasator.ClearGrouping()

        ' The columns must exist before LocateByDisplayText searches the ID column.
        gcQuasator.ForceInitialize()
        '< Optimierung Dezember 21
        gvQuasator.OptionsSelection.EnableAppearanceFocusedCell = False

        If pIdQuasatorSelected <> 0 Then
            ' NumRow is still 0 when it is passed, so the search starts at row handle 0. A result
            ' of Integer.MinValue means no match was found.
            Dim NumRow As Integer = gvQuasator.LocateByDisplayText(NumRow, gvQuasator.Columns("ID"),
                                                                  CStr(pIdQuasatorSelected))
            If NumRow <> Integer.MinValue Then
                gvQuasator.FocusedRowHandle = NumRow
                ' The handler is called directly, with Nothing for sender and arguments, so its
                ' row-dependent work runs here.
                gvQuasator_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID field stays locked after every reload.
        ucnID.ValueLock = True
        Me.RefreshGmap(False)

    End Sub

End Class
