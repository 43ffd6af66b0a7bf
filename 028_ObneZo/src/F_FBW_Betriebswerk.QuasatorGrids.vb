' Loads and shows one forest unit of the header record IdFBW_Kopf, draws unit and district
' geometries on the map, saves state when the form closes, and prints the units' reports as one
' merged PDF. RefreshQuasatorData is the entry point for a unit: it fills the detail controls from
' a stored procedure, loads the unit's stored PDF, then refreshes nine grids that all query with
' the same two keys (IdFBW_Kopf and the unit id). The map routines pass ids through the temporary
' table #WO_ID and fill the overlays goWO and goGEM. Printing reads the ids from the focused tree
' node, builds or reuses a PDF for each unit, merges them and reloads the focused unit. The shared
' flag bolLoad suppresses the wait cursor while the form is loading.
Imports System.IO
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports LanviVo
Imports ValvaLia
Imports DorlaVex
Imports ObraBex
Imports JalviVia
Imports CalbeTra
Imports WfpNGgen
Imports Microsoft.Data.SqlClient

Partial Public Class F_FBW_Betriebswerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Quasator"
    ''' <summary>
    ''' Reads the master row for one unit from cust_wfp_FBW_QUASATOR_BESTAND_SEL and copies each
    ''' column into its control, then reloads the PDF pane, all detail grids and the map image for
    ''' the same unit.
    ''' </summary>
    Private Sub RefreshQuasatorData(pIdT_Quasator As Integer)
        ' The matching Close at the end uses the same test, so bolLoad must keep its value for the
        ' whole call or Show and Close will not pair up.
        If bolLoad = False Then WaitCursor.Show(Me)

        Dim drReld As DataRow = Nothing
        Dim cmd As String = "cust_wfp_FBW_QUASATOR_BESTAND_SEL"
        Dim dt As DataTable

        Dim arrPar As SqlParameter()
        ReDim arrPar(1)
        arrPar(0) = C_Data.ParBindInt32("pID_FBW_KOPF", IdFBW_Kopf)
        arrPar(1) = C_Data.ParBindInt32("pID_T_WALDDORT", pIdT_Quasator)
        dt = C_Data.Table(cmd, arrPar)
        ' Only the first row is used; any further rows returned by the procedure are ignored.
        If dt.Rows.Count > 0 Then
            drReld = dt.Rows(0)
        Else
            ' A detached new row has the same columns, all DBNull, and DBNull.ToString gives an
            ' empty string, so when no row is found every control is cleared instead of keeping
            ' the previous unit's values.
            drReld = dt.NewRow()
        End If

        ' Each lookup control takes three values (ID, short text, long text) from columns with
        ' matching suffixes; a renamed column in the procedure's result makes the indexer throw
        ' here.
        uchQuasator.ValueID = drReld("ID_T_QUASATOR").ToString
        uchQuasator.value = drReld("WO_KURZ").ToString
        uchQuasator.ValueLong = drReld("WO_LANG").ToString

        uchNA.ValueID = drReld("ID_T_NA").ToString
        uchNA.value = drReld("T_NA_KURZ").ToString
        uchNA.ValueLong = drReld("T_NA_LANG").ToString

        uchMassenermittlung.ValueID = drReld("ID_T_FBW_MASSENERMITTLUNG").ToString
        uchMassenermittlung.value = drReld("T_FBW_MASSENERMITTLUNG_KURZ").ToString
        uchMassenermittlung.ValueLong = drReld("T_FBW_MASSENERMITTLUNG_LANG").ToString

        ' Numeric and text fields are all assigned as strings; an empty string is what they
        ' receive when no row was found.
        ucnHektar.Value = drReld("HEKTAR").ToString
        ucnNutzungssatz.Value = drReld("NUTZUNGSSATZ").ToString
        uctBestandsform.Value = drReld("BESTANDSFORM").ToString

        uchMischungsformVon.ValueID = drReld("ID_T_FBW_MISCHUNGSFORM_VON").ToString
        uchMischungsformVon.value = drReld("T_FBW_MISCHUNGSFORM_VON_KURZ").ToString
        uchMischungsformVon.ValueLong = drReld("T_FBW_MISCHUNGSFORM_VON_LANG").ToString


        uchMischungsformBis.ValueID = drReld("ID_T_FBW_MISCHUNGSFORM_BIS").ToString
        uchMischungsformBis.value = drReld("T_FBW_MISCHUNGSFORM_BIS_KURZ").ToString
        uchMischungsformBis.ValueLong = drReld("T_FBW_MISCHUNGSFORM_BIS_LANG").ToString

        uctQualitaet.Value = drReld("QUALITAET").ToString
        uctSchlussgradVon.Value = drReld("SCHLUSSGRAD_VON").ToString
        uctSchlussgradBis.Value = drReld("SCHLUSSGRAD_BIS").ToString
        uctSchichtigkeit.Value = drReld("BESTAND_SCHICHTIGKEIT").ToString
        uctStabilitaet.Value = drReld("STABILITAET").ToString
        ucrBeschreibung.Value = drReld("BESCHREIBUNG").ToString

        ' A unit with no stored document closes the viewer, so the PDF of the previously shown
        ' unit does not stay visible.
        Dim pdfBytes As Byte() = QuasatorDocument_GetByte(pIdT_Quasator)
        If pdfBytes IsNot Nothing Then
            Dim stream As New MemoryStream(pdfBytes)
            pvPdf.LoadDocument(stream)
        Else
            pvPdf.CloseDocument()
        End If

        ' Each grid refresh queries and binds only its own grid and view, so the order of these
        ' calls does not affect the result.
        RefreshGrid_WaldFunktion(pIdT_Quasator)
        RefreshGrid_Baumartenbeschreibung(pIdT_Quasator)
        RefreshGrid_BaumartenbeschreibungSum(pIdT_Quasator)
        RefreshGrid_Standort(pIdT_Quasator)
        RefreshGrid_StandortSum(pIdT_Quasator)
        RefreshGrid_Planung(pIdT_Quasator)
        RefreshGrid_PlanungSum(pIdT_Quasator)
        RefreshGrid_Vollzug(pIdT_Quasator)
        RefreshGrid_VollzugSum(pIdT_Quasator)

        ''-----------------Gmap-------------------------------------
        RefreshMapImage(pIdT_Quasator)

        If bolLoad = False Then WaitCursor.Close()

    End Sub

    ''' <summary>
    ''' Binds the forest-function rows for the unit and hides key columns; the eight routines below
    ''' follow the same pattern, each with its own procedure and grid.
    ''' </summary>
    Private Sub RefreshGrid_WaldFunktion(pIdT_Quasator As Integer)
        Dim Cmd As String = "cust_wfp_FBW_WALDFUNKTION_SEL"

        Dim prmPar As SqlParameter()
        ReDim prmPar(1)
        prmPar(0) = C_Data.ParBindInt32("pID_FBW_KOPF", IdFBW_Kopf)
        prmPar(1) = C_Data.ParBindInt32("pID_T_WALDDORT", pIdT_Quasator)


        gcWaldFunktion.DataSource = C_Data.Table(Cmd, prmPar)
        With gvWaldFunktion
            For i As Integer = 0 To .Columns.Count - 1
                Dim s As String = .Columns(i).FieldName
                ' StartsWith is case-sensitive: "ID_T_QUASATOR" is hidden, "BAUMART" stays
                ' visible, and a field named "Id_x" would stay visible.
                If .Columns(i).FieldName.StartsWith("ID") Then
                    .Columns(i).Visible = False
                    ' Also removing the column from the customization form stops users from
                    ' showing the key column again through the column chooser.
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next
        End With

        gcWaldFunktion.ForceInitialize()
        ' With focused-cell highlighting off, the focused cell is not painted differently from the
        ' rest of its row.
        gvWaldFunktion.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' Tree-species description rows for the unit, with ID columns hidden in the same way.
    ''' </summary>
    Private Sub RefreshGrid_Baumartenbeschreibung(pIdT_Quasator As Integer)
        Dim Cmd As String = "cust_wfp_FBW_BAUMARTENBESCHREIBUNG_SEL"

        Dim prmPar As SqlParameter()
        ReDim prmPar(1)
        prmPar(0) = C_Data.ParBindInt32("pID_FBW_KOPF", IdFBW_Kopf)
        prmPar(1) = C_Data.ParBindInt32("pID_T_WALDDORT", pIdT_Quasator)


        gcBaumart.DataSource = C_Data.Table(Cmd, prmPar)
        With gvBaumart
            For i As Integer = 0 To .Columns.Count - 1
                Dim s As String = .Columns(i).FieldName
                If .Columns(i).FieldName.StartsWith("ID") Then
                    .Columns(i).Visible = False
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next
        End With

        gcBaumart.ForceInitialize()
        gvBaumart.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub


    ''' <summary>
    ''' Summary rows of the tree-species description; they are loaded by a separate procedure and
    ''' are not calculated from the detail grid.
    ''' </summary>
    Private Sub RefreshGrid_BaumartenbeschreibungSum(pIdT_Quasator As Integer)
        Dim Cmd As String = "cust_wfp_FBW_BAUMARTENBESCHREIBUNG_SUMME_SEL"

        Dim prmPar As SqlParameter()
        ReDim prmPar(1)
        prmPar(0) = C_Data.ParBindInt32("pID_FBW_KOPF", IdFBW_Kopf)
        prmPar(1) = C_Data.ParBindInt32("pID_T_WALDDORT", pIdT_Quasator)


        gcBaumartSum.DataSource = C_Data.Table(Cmd, prmPar)
        With gvBaumartSum
            For i As Integer = 0 To .Columns.Count - 1
                Dim s As String = .Columns(i).FieldName
                If .Columns(i).FieldName.StartsWith("ID") Then
                    .Columns(i).Visible = False
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next
        End With

        gcBaumartSum.ForceInitialize()
        gvBaumartSum.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' Site description rows for the unit.
    ''' </summary>
    Private Sub RefreshGrid_Standort(pIdT_Quasator As Integer)
        Dim Cmd As String = "cust_wfp_FBW_STANDORTSBESCHREIBUNG_SEL"

        Dim prmPar As SqlParameter()
        ReDim prmPar(1)
        prmPar(0) = C_Data.ParBindInt32("pID_FBW_KOPF", IdFBW_Kopf)
        prmPar(1) = C_Data.ParBindInt32("pID_T_WALDDORT", pIdT_Quasator)


        gcStandort.DataSource = C_Data.Table(Cmd, prmPar)
        With gvStandort
            For i As Integer = 0 To .Columns.Count - 1
                Dim s As String = .Columns(i).FieldName
                If .Columns(i).FieldName.StartsWith("ID") Then
                    .Columns(i).Visible = False
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next
        End With

        gcStandort.ForceInitialize()
        gvStandort.OptionsSelection.EnableAppearanceFocusedCell = False

    End Sub

    ''' <summary>
    ''' Summary rows of the site description, from their own procedure.
    ''' </summary>
    Private Sub RefreshGrid_StandortSum(pIdT_Quasator As Integer)
        Dim Cmd As String = "cust_wfp_FBW_STANDORTSBESCHREIBUNG_SUMME_SEL"

        Dim prmPar As SqlParameter()
        ReDim prmPar(1)
        prmPar(0) = C_Data.ParBindInt32("pID_FBW_KOPF", IdFBW_Kopf)
        prmPar(1) = C_Data.ParBindInt32("pID_T_WALDDORT", pIdT_Quasator)


        gcStandortSum.DataSource = C_Data.Table(Cmd, prmPar)
        With gvStandortSum
            For i As Integer = 0 To .Columns.Count - 1
                Dim s As String = .Columns(i).FieldName
                If .Columns(i).FieldName.StartsWith("ID") Then
                    .Columns(i).Visible = False
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next
        End With

        gcStandortSum.ForceInitialize()
        gvStandortSum.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub


    ''' <summary>
    ''' Planning rows for the unit.
    ''' </summary>
    Private Sub RefreshGrid_Planung(pIdT_Quasator As Integer)
        Dim Cmd As String = "cust_wfp_FBW_PLANUNG_SEL"

        Dim prmPar As SqlParameter()
        ReDim prmPar(1)
        prmPar(0) = C_Data.ParBindInt32("pID_FBW_KOPF", IdFBW_Kopf)
        prmPar(1) = C_Data.ParBindInt32("pID_T_WALDDORT", pIdT_Quasator)


        gcPlanung.DataSource = C_Data.Table(Cmd, prmPar)
        With gvPlanung
            For i As Integer = 0 To .Columns.Count - 1
                Dim s As String = .Columns(i).FieldName
                If .Columns(i).FieldName.StartsWith("ID") Then
                    .Columns(i).Visible = False
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next
        End With

        gcPlanung.ForceInitialize()
        gvPlanung.OptionsSelection.EnableAppearanceFocusedCell = False

    End Sub

    ''' <summary>
    ''' Summary rows of the planning, from their own procedure.
    ''' </summary>
    Private Sub RefreshGrid_PlanungSum(pIdT_Quasator As Integer)
        Dim Cmd As String = "cust_wfp_FBW_PLANUNG_SUMME_SEL"

        Dim prmPar As SqlParameter()
        ReDim prmPar(1)
        prmPar(0) = C_Data.ParBindInt32("pID_FBW_KOPF", IdFBW_Kopf)
        prmPar(1) = C_Data.ParBindInt32("pID_T_WALDDORT", pIdT_Quasator)


        gcPlanungSum.DataSource = C_Data.Table(Cmd, prmPar)
        With gvPlanungSum
            For i As Integer = 0 To .Columns.Count - 1
                Dim s As String = .Columns(i).FieldName
                If .Columns(i).FieldName.StartsWith("ID") Then
                    .Columns(i).Visible = False
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next
        End With

        gcPlanungSum.ForceInitialize()
        gvPlanungSum.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' Execution rows for the unit.
    ''' </summary>
    Private Sub RefreshGrid_Vollzug(pIdT_Quasator As Integer)
        Dim Cmd As String = "cust_wfp_FBW_VOLLZUG_SEL"

        Dim prmPar As SqlParameter()
        ReDim prmPar(1)
        prmPar(0) = C_Data.ParBindInt32("pID_FBW_KOPF", IdFBW_Kopf)
        prmPar(1) = C_Data.ParBindInt32("pID_T_WALDDORT", pIdT_Quasator)


        gcVollzug.DataSource = C_Data.Table(Cmd, prmPar)
        With gvVollzug
            For i As Integer = 0 To .Columns.Count - 1
                Dim s As String = .Columns(i).FieldName
                If .Columns(i).FieldName.StartsWith("ID") Then
                    .Columns(i).Visible = False
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next
        End With

        gcVollzug.ForceInitialize()
        gvVollzug.OptionsSelection.EnableAppearanceFocusedCell = False

    End Sub

    ''' <summary>
    ''' Summary rows of the execution, from their own procedure.
    ''' </summary>
    Private Sub RefreshGrid_VollzugSum(pIdT_Quasator As Integer)
        Dim Cmd As String = "cust_wfp_FBW_VOLLZUG_SUMME_SEL"

        Dim prmPar As SqlParameter()
        ReDim prmPar(1)
        prmPar(0) = C_Data.ParBindInt32("pID_FBW_KOPF", IdFBW_Kopf)
        prmPar(1) = C_Data.ParBindInt32("pID_T_WALDDORT", pIdT_Quasator)


        gcVollzugSum.DataSource = C_Data.Table(Cmd, prmPar)
        With gvVollzugSum
            For i As Integer = 0 To .Columns.Count - 1
                Dim s As String = .Columns(i).FieldName
                If .Columns(i).FieldName.StartsWith("ID") Then
                    .Columns(i).Visible = False
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next
        End With

        gcVollzugSum.ForceInitialize()
        gvVollzugSum.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub



#End Region

#Region "Public"

    ''' <summary>
    ''' Draws the geometries of the given unit ids into the overlay goWO and zooms to them. Clearing
    ''' comes first, so switching the map off or passing an empty list still leaves the overlay
    ''' empty; that early exit happens before the wait cursor is shown, so no Close is needed.
    ''' </summary>
    Private Sub RefreshGmap_Quasator(pListIDs As List(Of String))
        goWO.Clear()
        If tgsShowMap.Checked = False OrElse pListIDs.Count = 0 Then Exit Sub

        If bolLoad = False Then WaitCursor.Show(Me)

        ' A temporary table is visible only in the session that created it, so the inserts, the
        ' SELECT and the DROP below depend on C_Data running them all in that same session.
        C_Data.ExecuteSQL("CREATE TABLE #WO_ID (ID int)")

        Dim lstID As New List(Of String)
        For i = 0 To pListIDs.Count - 1
            Dim idWO As Integer = 0
            ' An id that does not parse keeps the value 0 and is still inserted as ( 0 ).
            Integer.TryParse(pListIDs(i), idWO)
            lstID.Add("( " & idWO & " )")
            ' The rows are written in batches of 200 per INSERT, which stays under the 1000-row
            ' limit of a VALUES list; the last, partial batch is flushed at the final index. For
            ' example, 450 ids give inserts of 200, 200 and 50 rows.
            If lstID.Count = 200 Or i = pListIDs.Count - 1 Then


                C_Data.ExecuteSQL(" INSERT INTO #WO_ID (ID) VALUES " & Join(lstID.ToArray, ","))
                lstID.Clear()
            End If

        Next

        Dim dtTable As DataTable
        ' Returns one row per geometry of the listed units, with its geometry type (uppercased
        ' after MakeValid), well-known binary, SRID and info text, ordered by geometry id so
        ' objects are added in a stable order.
        dtTable = C_Data.Table(
" SELECT T_QUASATOR_GEO.ID AS ID_TABLE_GEO, T_QUASATOR_GEO.ID_T_QUASATOR AS ID_TABLE , T_QUASATOR_GEO.ID_GEO_POSITION , " &
"   T_QUASATOR_GEO.TYP, " &
" UPPER(GEO_POSITION.GEO.MakeValid().STGeometryType()) TYP_GEO , " &
" GEO.STAsBinary() GEO_BINARY, " &
" GEO.STSrid SRID, " &
"  T_QUASATOR_GEO.INFO  INFO " &
" FROM #WO_ID MAIN  " &
"  INNER JOIN  T_QUASATOR_GEO ON T_QUASATOR_GEO.ID_T_QUASATOR = MAIN.ID " &
"  INNER JOIN GEO_POSITION  ON GEO_POSITION.ID = T_QUASATOR_GEO.ID_GEO_POSITION " &
" ORDER BY T_QUASATOR_GEO.ID ")


        ' Dropping right after the query lets the next call's CREATE TABLE succeed; otherwise the
        ' table would already exist in the session and the CREATE would fail.
        C_Data.ExecuteSQL("DROP TABLE #WO_ID")


        CalneRio.C_Map.AddGeoObjects(dtTable, goWO)

        ' The zoom runs only when at least one object was added, so an empty result leaves the
        ' current map view unchanged.
        If goWO.IsEmpty = False Then
            MapControl.ZoomAndCenterPolygons(goWO.Id)
        End If

        If bolLoad = False Then WaitCursor.Close()

    End Sub


    ''' <summary>
    ''' Collects the ID of every row in dtQuasator while tgsShowWO is on; otherwise the list stays
    ''' empty, and the overload then only clears the overlay.
    ''' </summary>
    Private Sub RefreshGmap_Quasator()
        Dim lstID As New List(Of String)

        If tgsShowWO.Checked AndAlso dtQuasator IsNot Nothing Then
            For i = 0 To dtQuasator.Rows.Count - 1
                lstID.Add(dtQuasator.Rows(i)("ID").ToString)
            Next
        End If

        RefreshGmap_Quasator(lstID)

    End Sub

    ''' <summary>
    ''' Draws the district geometries linked to the current owner addresses into goGEM and zooms to
    ''' them; when the map or the district toggle is off, the overlay is just cleared.
    ''' </summary>
    Private Sub RefreshGmap_Gemarkung()

        goGEM.Clear()
        If tgsShowMap.Checked = False OrElse tgsShowGem.Checked = False Then Exit Sub
        If bolLoad = False Then WaitCursor.Show(Me)
        Dim cSel As String = ""
        ' Builds the subquery of owner address ids: with IdAdrWBFBG set, it selects the linked
        ' ADR_WB addresses; otherwise it returns one constant row. For example, with IdAdrWBFBG 0
        ' and IdAdrWaldbesitzer 17, cSel is "SELECT 17 ID_ADR ".
        If IdAdrWBFBG <> 0 Then
            cSel = "SELECT ADR_WB.ID_ADR FROM ADR_WB  INNER JOIN ADR ON ADR.ID = ADR_WB.ID_ADR   WHERE ADR_WB.ID_ADR_WBFBG =0" & IdAdrWBFBG
        Else
            cSel = "SELECT " & IdAdrWaldbesitzer & " ID_ADR "
        End If

        Dim dtTable As DataTable
        ' The text from C_Selection.ACL is placed between the WHERE condition and ORDER BY, so it
        ' has to be empty or a continuation of the WHERE clause.
        dtTable = C_Data.Table(
" SELECT T_GEMARKUNG_GEO.ID AS ID_TABLE_GEO, T_GEMARKUNG_GEO.ID_T_GEMARKUNG AS ID_TABLE , T_GEMARKUNG_GEO.ID_GEO_POSITION , " &
"   T_GEMARKUNG_GEO.TYP, " &
" UPPER(GEO_POSITION.GEO.MakeValid().STGeometryType()) TYP_GEO , " &
" GEO.STAsBinary() GEO_BINARY, " &
" GEO.STSrid SRID, " &
"  T_GEMARKUNG_GEO.INFO  INFO " &
" FROM T_GEMARKUNG  " &
"  INNER JOIN T_GEMARKUNG_GEO ON T_GEMARKUNG_GEO.ID_T_GEMARKUNG = T_GEMARKUNG.ID " &
"  INNER JOIN GEO_POSITION  ON GEO_POSITION.ID = T_GEMARKUNG_GEO.ID_GEO_POSITION " &
" WHERE T_GEMARKUNG.ID IN ( SELECT ID_T_GEMARKUNG FROM ADR_GEMARKUNGEN WHERE ID_ADR_WB  IN ( " & cSel & " ) ) " & C_Selection.ACL("T_GEMARKUNG", C_SharedData.ID_ACL) &
" ORDER BY T_GEMARKUNG_GEO.ID ")


        C_OBRINO.LoadGeoObjects(dtTable, goGEM, False)

        ' Both map routines zoom to their own overlay, so whichever refresh runs last decides the
        ' visible map extent.
        If goGEM.IsEmpty = False Then
            MapControl.ZoomAndCenterPolygons(goGEM.Id)
        End If

        If bolLoad = False Then WaitCursor.Close()

    End Sub


#End Region

#Region "Formular"

    ''' <summary>
    ''' Stores the map toggle for the current user and the layouts of the nine detail grids. A grid
    ''' added to the form has to be added to this array for its layout to be saved. The record lock
    ''' on the header is released only for editable forms, and only non-modal forms are deregistered
    ''' from the MDI handling.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        C_LetzteWerte.setBitUser("GMAP_FBW_SHOW", tgsShowMap.Checked, C_SharedData.ID_User)
        C_Position.SaveFormDX(Me, {gcWaldFunktion, gcBaumart, gcBaumartSum, gcStandort, gcStandortSum, gcPlanung, gcPlanungSum, gcVollzug, gcVollzugSum})

        If bolReadOnly = False Then
            C_Lock.LockOff("ID_FBW_KOPF", IdFBW_Kopf)
        End If

        If bolModal = False Then
            c_mdi.MDIFormClose(Handle, False, IdFBW_Kopf)
        End If

    End Sub
#End Region

#Region "Druck"

    ''' <summary>
    ''' Prints the units listed in the focused tree node. Each unit gets its own PDF, either freshly
    ''' generated or reused from storage, and all of them are merged into one temporary file that is
    ''' opened in the viewer.
    ''' </summary>
    Private Sub bbiDruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDruck.ItemClick

        Dim cReportFilePath As String = ""
        ' An empty Tag leaves cReportFilePath empty, and that empty path is passed on to
        ' GenerateReport; a Tag naming a missing file aborts with an error.
        If bbiDruck.Tag <> "" Then
            Dim fReportFile As New FileInfo(bbiDruck.Tag)
            If fReportFile.Exists = True Then cReportFilePath = bbiDruck.Tag
            If fReportFile.Exists = False Then
                C_MssgBox.Meldung("FE-GL-25 {" & bbiDruck.Tag & "}{" & bbiDruck.Caption & "}", ucMssgBoxTyp.msB_Fehler)
                Exit Sub
            End If
        End If

        Dim dirPathTemp = C_SharedData.WindowsTempPath
        If dirPathTemp = "" Or Not Directory.Exists(dirPathTemp) Then
            C_MssgBox.Meldung("FE-GL-47{" & dirPathTemp & "}", ucMssgBoxTyp.msB_Fehler)
            Exit Sub
        End If

        Dim idQuasaTor_Focused As Integer = 0
        Dim lstIdQuasator As New List(Of String)
        If tlQuasator.FocusedNode IsNot Nothing Then
            If tlQuasator.FocusedNode.Tag IsNot Nothing Then

                ' The node's tag carries the focused unit in ID and a comma-separated list of unit
                ' ids in Name; a node without a tag leaves the list empty, and the check below
                ' then aborts.
                Dim oList As CalbeTra.MyList = tlQuasator.FocusedNode.Tag

                idQuasaTor_Focused = oList.ID
                lstIdQuasator = Split(oList.Name, ",").ToList
            End If
        End If

        ' Split always returns at least one element, so an empty Name shows up as a single empty
        ' string rather than a count of 0.
        If lstIdQuasator.Count = 0 OrElse lstIdQuasator(0) = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.msB_Fehler, "")
            Exit Sub
        End If

        Dim bolSingleReport As Boolean = False

        ' Yes regenerates and stores every report; No reuses each unit's stored file and generates
        ' only the missing ones; Cancel or closing the dialog aborts without printing.
        Select Case C_MssgBox.Meldung("SI-MP-02{" & lstIdQuasator.Count & "}", ucMssgBoxTyp.msB_YesNoCancel)
            Case MsgBoxResult.Yes
                bolSingleReport = True
            Case MsgBoxResult.No
                bolSingleReport = False
            Case Else
                Exit Sub
        End Select


        Dim xReport As XtraReport

        xReport = Nothing
        Dim lstReportFile As New List(Of String)


        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))

        For i = 0 To lstIdQuasator.Count - 1
            WaitFormDialog.SetWaitFormDescription(ColString("2003") & "  ... " & i + 1 & "/" & lstIdQuasator.Count)

            ' The "0" prefix turns an empty entry into 0 instead of an exception: "12" becomes
            ' "012", which is 12, and "" becomes "0", which is skipped. A Name of "12,,15"
            ' therefore prints two reports.
            Dim idT_Quasator = CInt("0" & lstIdQuasator(i))

            If idT_Quasator <> 0 Then
                If bolSingleReport = True Then

                    xReport = GenerateReport(IdFBW_Kopf, idT_Quasator, cReportFilePath)
                    lstReportFile.Add(QuasatorDocument_Save(idT_Quasator, xReport))

                Else
                    ' In reuse mode an existing file is taken as it is, so data changed since that
                    ' file was saved does not appear in the print.
                    Dim reportFile As String = QuasatorDocument_GetFilePath(idT_Quasator)

                    If File.Exists(reportFile) Then
                        lstReportFile.Add(reportFile)
                    Else
                        xReport = GenerateReport(IdFBW_Kopf, idT_Quasator, cReportFilePath)
                        lstReportFile.Add(QuasatorDocument_Save(idT_Quasator, xReport))
                    End If


                End If
            End If

        Next

        ' The timestamp includes fractions of a second, so repeated prints write new files instead
        ' of overwriting the previous one.
        dirPathTemp = Path.Combine(dirPathTemp, "WO_" & DateTime.Now.ToString("yyyyMMdd_HHmmss_ffff") & ".pdf")

        WaitFormDialog.SetWaitFormDescription(ColString("205"))

        Try
            ' Files are appended in the order of the id list; a path that does not exist at merge
            ' time is skipped silently, so the merged file can contain fewer units than were
            ' requested.
            Using processor As New DevExpress.Pdf.PdfDocumentProcessor()
            processor.CreateEmptyDocument(dirPathTemp)

            For i As Integer = 0 To lstReportFile.Count - 1
                Dim s = lstReportFile(i)
                If System.IO.File.Exists(s) Then
                    processor.AppendDocument(s)
                End If
            Next

            processor.SaveDocument(dirPathTemp)
            processor.CloseDocument()
            End Using

            WaitFormDialog.CloseForm()


        Catch ex As Exception
            ' The wait dialog is closed before the message is shown so it does not stay open on
            ' top of it, and the method exits so the viewer is not opened on an incomplete file.
            WaitFormDialog.CloseForm()

            dirPathTemp = ""
            C_MssgBox.ucMssgBox("Fehler: " & ex.Message, ucMssgBoxTyp.msB_Fehler)
            Exit Sub
        End Try

        Dim frmV As New CalneRio.F_ViewerPdf()
        frmV.Run(dirPathTemp)
        frmV.Dispose()


        ' Reloads the focused unit so its fields and PDF pane are read again, including the stored
        ' document read through QuasatorDocument_GetByte, after reports may have been saved during
        ' printing.
        If idQuasaTor_Focused <> 0 Then
            RefreshQuasatorData(idQuasaTor_Focused)
        End If



    End Sub

#End Region

End Class
