' Edits one header record together with its products and, per product, two child lists (producers
' and details), all keyed by IdKopf. Init loads the localized strings and lookup sources, then
' RefreshData fills the header editors and RefreshGrid loads three DataTables holding every row of
' this header. The producer and detail grids show only the rows whose ID_EUDR_PRODUKT matches the
' focused product, and idFilterProdukt is recomputed whenever focus or rows change. New rows get
' negative temporary IDs. ActionSave validates everything, writes the header, products and
' children, removes deleted rows and reloads. EnableButtons switches between view mode and edit
' mode, and the help dialogs and geo button fill producer fields and refresh the geo count.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports MidetorLocCore
Imports MidetorNGgen
Imports MidetorSVGImageGallery
Imports WfpSVGImageGallery

Partial Public Class ucEUDR
    ''' <summary>
    ''' Key of the header record, where 0 means a header not yet stored. The header and grid
    ''' queries, CheckUniq and the save all read it, and ActionSave assigns it after inserting a new
    ''' header.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdKopf As Integer
    ''' <summary>
    ''' Exposes bolChanged, which ShowGeoobject sets when the map dialog reports a change, so a host
    ''' can tell that geo data changed outside the normal save.
    ''' </summary>
    Public ReadOnly Property IsChanged As Boolean
        Get
            Return Me.bolChanged
        End Get
    End Property
    ''' <summary>
    ''' PopulateColumns runs only on the first RefreshGrid, because repopulating would recreate the
    ''' columns and drop the captions and editors that the SetColumn_* methods attach once in Init.
    ''' </summary>
    Private isFirstLoad As Boolean = True
    ''' <summary>
    ''' Localized texts keyed by the ids requested in Init. UpdateTabCaptions does nothing while
    ''' this is still Nothing.
    ''' </summary>
    Private colString As Collection = Nothing
    ''' <summary>
    ''' True while editing is allowed. EnableButtons stores Not pValue here, and the delete buttons
    ''' and UpdateDetailFilter read it.
    ''' </summary>
    Private isEditMode As Boolean
    Private bolChanged As Boolean
    ''' <summary>
    ''' Menu helper attached to the product grid, switched together with the edit state in
    ''' EnableButtons.
    ''' </summary>
    Private gvMem As C_GridView_Menu
    ''' <summary>
    ''' Counter behind getNewId, reset to 0 by RefreshData. After a reset, three new rows receive
    ''' -1, -2 and -3 in turn.
    ''' </summary>
    Private tmpNewID As Integer = 0
    Public ReadOnly Property Grid As GridControl
        Get
            Return Me.gcProdukt
        End Get
    End Property
    Public ReadOnly Property GridControls As GridControl()
        Get
            ' Order is product grid, producer grid, detail grid.
            Return {Me.gcProdukt, Me.gcProduktProducent, Me.gcProduktDetail}
        End Get
    End Property
    ''' <summary>
    ''' Each child table holds the rows for all products of the header, not just the focused one.
    ''' The visible subset comes from gvDetail_CustomRowFilter.
    ''' </summary>
    Private dtProdukt, dtProducent, dtDetail As DataTable

    'filter: loading of details
    Private idFilterProdukt As Integer = 0
    ''' <summary>
    ''' Maps a text column of the producer grid to the reference ID columns that the help dialogs
    ''' fill for it. Typing into NAME or BESCHREIBUNG by hand clears these IDs, and the BESCHREIBUNG
    ''' list also drives CopyGeoFromReference.
    ''' </summary>
    Private ReadOnly producentRefColumns As New Dictionary(Of String, String())() From {
        {"NAME", {"ID_ADR"}},
        {"BESCHREIBUNG", {"ID_OBRINO_KOPF", "ID_AUFTRAG_KOPF", "ID_ADR_LAGERPLATZ", "ID_T_QUASATOR", "ID_T_GEMARKUNG"}}
    }
    ''' <summary>
    ''' Set while SetProducentFromHelp writes a text and its reference ID together, so the
    ''' CellValueChanged handler does not clear the ID that was just written.
    ''' </summary>
    Private isHelpSelecting As Boolean = False

    ''' <summary>
    ''' The order matters here: strings before any caption, gvMem before EnableButtons calls
    ''' gvMem.SetValue, and RefreshData before the SetColumn calls, because the columns come from
    ''' PopulateColumns on the first load. The first UpdateDetailFilter call from EnableButtons
    ''' exits early because dtProducent is still Nothing.
    ''' </summary>
    Public Sub Init()
        colString = C_Loc.LoadColString(1, "11,2698,4455,4618,4619,4620,4621,4622,4623,4624,4625,4596,4627,1071,2483,4992,4993,4994,3466,2142,1737,341,328,339,2143,2151,2145,4542,3049,3064,1556,1557")


        C_Loc.LoadFormStrings(DirectCast(Me, Object), Me.Name)
        gvMem = New C_GridView_Menu(gvProdukt)
        EnableButtons(True)
        ValueData()
        RefreshData()
        SetColumn_Produkt()
        SetColumn_Producent(gvProduktProducent, True)
        SetColumn_Detail(gvProduktDetail, True)
    End Sub

    ''' <summary>
    ''' Always allows closing. No pending-change check happens here.
    ''' </summary>
    Public Function Close() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns 0 when nothing is focused, when the focus is on the new-item row (negative handle),
    ''' when the row is detached (begun but not yet committed to the table), or when ID is DBNull. A
    ''' committed but unsaved product returns its negative temporary ID.
    ''' </summary>
    Private Function getFocusedProduktId() As Integer
        If gvProdukt.FocusedRowHandle < 0 Then
            Return 0
        End If

        Dim drProdukt = gvProdukt.GetFocusedDataRow()

        If drProdukt Is Nothing OrElse drProdukt.RowState = DataRowState.Detached OrElse IsDBNull(drProdukt.Item("ID")) Then
            Return 0
        End If

        Return drProdukt.Item("ID")
    End Function

    ''' <summary>
    ''' Re-reads the focused product into the filter and refreshes both child views so
    ''' CustomRowFilter runs again. switchEnabled True makes the children read-only. In edit mode
    ''' with product 12 focused it is False, so the children become editable, while in edit mode
    ''' with no product focused they stay read-only.
    ''' </summary>
    Private Sub UpdateDetailFilter()
        ' Guards the calls made before the first RefreshGrid has created the tables.
        If dtProducent Is Nothing Then Exit Sub

        idFilterProdukt = getFocusedProduktId()
        gvProduktProducent.RefreshData()
        gvProduktDetail.RefreshData()

        Dim switchEnabled As Boolean = (Not isEditMode OrElse idFilterProdukt = 0)
        EnableButtons_Grid(switchEnabled, gvProduktProducent)
        EnableButtons_Grid(switchEnabled, gvProduktDetail)

        UpdateTabCaptions()
    End Sub

    ''' <summary>
    ''' Shared filter for both child grids. A row is visible only when its ID_EUDR_PRODUKT is
    ''' non-null and equals idFilterProdukt, and setting e.Handled replaces the grid's own filtering
    ''' with this decision.
    ''' </summary>
    Private Sub gvDetail_CustomRowFilter(sender As Object, e As RowFilterEventArgs) Handles gvProduktProducent.CustomRowFilter,
        gvProduktDetail.CustomRowFilter

        Dim idProdukt = (TryCast(sender, GridView)).GetListSourceRowCellValue(e.ListSourceRow, "ID_EUDR_PRODUKT")
        e.Visible = idProdukt IsNot Nothing AndAlso Not IsDBNull(idProdukt) AndAlso CInt(idProdukt) = idFilterProdukt

        e.Handled = True
    End Sub

    ''' <summary>
    ''' DataRowCount counts only the rows that pass the filter, so each tab shows how many children
    ''' the focused product has, for example "(3)".
    ''' </summary>
    Private Sub UpdateTabCaptions()
        If colString Is Nothing Then
            Exit Sub
        End If

        xtpProducent.Text = colString.Item("4627") & " (" & gvProduktProducent.DataRowCount & ")"
        xtpDetail.Text = colString.Item("4994") & " (" & gvProduktDetail.DataRowCount & ")"
    End Sub

    ''' <summary>
    ''' Keeps the tab counts current when rows are added, deleted or filtered.
    ''' </summary>
    Private Sub gvDetail_RowCountChanged(sender As Object, e As EventArgs) Handles gvProduktProducent.RowCountChanged,
        gvProduktDetail.RowCountChanged

        UpdateTabCaptions()
    End Sub

    ''' <summary>
    ''' Posts any open child edit before the filter changes, so a half-edited child row is validated
    ''' and committed under its own product instead of vanishing from view while still being edited.
    ''' </summary>
    Private Sub gvProdukt_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvProdukt.FocusedRowChanged
        gvProduktProducent.CloseEditor()
        gvProduktProducent.UpdateCurrentRow()
        gvProduktDetail.CloseEditor()
        gvProduktDetail.UpdateCurrentRow()

        UpdateDetailFilter()
    End Sub

    ''' <summary>
    ''' Loads the header through the stored procedure and copies each field into its editor. The
    ''' lookup controls get ID, short text and long text separately. It resets the temporary ID
    ''' counter, reloads the grids and returns the header row.
    ''' </summary>
    Public Function RefreshData() As DataRow
        tmpNewID = 0

        Dim dt As DataTable
        Dim Sql As String = "midetor_EUDR_KOPF_SEL"
        Dim Param() = {C_Data.ParBindInt32("pID_ITEM", IdKopf),
                       C_Data.ParBindNVarCh("pTYP", 50, "EUDR")}
        dt = C_Data.Table(Sql, Param)

        ' For a new header, or when no row is found, a blank row lets every field assignment below
        ' run and yield empty values.
        If dt.Rows.Count = 0 Then
            dt.Rows.Add(dt.NewRow)
        End If
        Dim dr = dt.Rows(0)

        uctReferenznummer.Value = dr("REFERENZNUMMER").ToString
        uctVerifikationsnummer.Value = dr("VERIFIZIERUNGSNUMMER").ToString
        uctUUID.Value = dr("UUID").ToString
        uctName.Value = dr("NAME").ToString

        ' The dates are passed as the raw cell values, so a DBNull reaches the date editor
        ' unchanged instead of being turned into text.
        ucdDatumVon.Value = dr("DATUM_VON")
        ucdDatumBis.Value = dr("DATUM_BIS")

        ucrBemerkung.Value = dr("BEMERKUNG").ToString

        uchAclOrg.ValueID = dr("ID_ACL_ORG").ToString
        uchAclOrg.Value = dr("ACL_ORG_KURZ").ToString
        uchAclOrg.ValueLong = dr("ACL_ORG_LANG").ToString

        uchOperator.ValueID = dr("ID_T_OPERATOR_TYPE").ToString
        uchOperator.Value = dr("T_OPERATOR_TYPE_KURZ").ToString
        uchOperator.ValueLong = dr("T_OPERATOR_TYPE_LANG").ToString

        uchAktivitat.ValueID = dr("ID_T_ACTIVITY_TYPE").ToString
        uchAktivitat.Value = dr("T_ACTIVITY_TYPE_KURZ").ToString
        uchAktivitat.ValueLong = dr("T_ACTIVITY_TYPE_LANG").ToString

        uchNationenEintrit.ValueID = dr("ID_T_NATIONEN_ENTRY").ToString
        uchNationenEintrit.Value = dr("T_NATIONEN_ENTRY_KURZ_NATIO").ToString
        uchNationenEintrit.ValueLong = dr("T_NATIONEN_ENTRY_LANG").ToString

        uchNationenAktiv.ValueID = dr("ID_T_NATIONEN_ACTIVITY").ToString
        uchNationenAktiv.Value = dr("T_NATIONEN_ACTIVITY_KURZ_NATIO").ToString
        uchNationenAktiv.ValueLong = dr("T_NATIONEN_ACTIVITY_LANG").ToString

        ucdStatusDatum.Value = dr("DATUM_STATUS")
        uchStatus.ValueID = dr("ID_T_EUDR_STATUS").ToString
        uchStatus.Value = dr("T_EUDR_STATUS_KURZ").ToString
        uchStatus.ValueLong = dr("T_EUDR_STATUS_LANG").ToString


        ' A new header starts with the default operator type and the current user's ACL
        ' organisation.
        If IdKopf = 0 Then
            uchOperator.ValueFillDefault()
            uchAclOrg.ValueFillByID(C_SharedData.ID_ACL)
        End If
        RefreshGrid()
        Return dr
    End Function

    ''' <summary>
    ''' Reloads the three tables and rebinds them while keeping the focused product. AcceptChanges
    ''' marks every loaded row Unchanged, so the save later sees only what the user added, modified
    ''' or deleted.
    ''' </summary>
    Public Sub RefreshGrid()

        ' The 0 placed before IdKopf keeps the literal numeric. For example, IdKopf 15 yields 015,
        ' which compares as 15, and 0 yields 00.
        Dim sql =
            $"SELECT P.ID 
              ,P.ID_EUDR_KOPF
              ,P.NHM_NUMMER
              ,P.BESCHREIBUNG
              ,P.MASSE_KG
              ,P.MASSE_FM
              ,P.GEO_OBJEKTE_SICHTBAR
          FROM EUDR_PRODUKT P
          WHERE P.ID_EUDR_KOPF=0{IdKopf}"

        ' Read before the data source is replaced, because the focused row is lost once new tables
        ' are bound.
        Dim idSelectedProdukt As Integer = getFocusedProduktId()

        dtProdukt = C_Data.Table(sql)
        dtProdukt.TableName = "PRODUKT"

        ' The derived table counts geo objects per producer of this header. The LEFT JOIN with
        ' ISNULL gives 0 to producers that have none, so GEO_ANZAHL is never null.
        sql = 
            $"SELECT P.ID
              ,P.ID_EUDR_PRODUKT
              ,P.NAME
              ,P.ID_T_NATIONEN
              ,P.BESCHREIBUNG
              ,P.ID_ADR
              ,P.ID_OBRINO_KOPF
              ,P.ID_AUFTRAG_KOPF
              ,P.ID_ADR_LAGERPLATZ
              ,P.ID_T_QUASATOR
              ,P.ID_T_GEMARKUNG
              ,ISNULL(PG.CNT,0) GEO_ANZAHL
          FROM EUDR_PRODUKT_PRODUZENT P
          INNER JOIN EUDR_PRODUKT EP ON EP.ID = P.ID_EUDR_PRODUKT
          LEFT JOIN (
                 SELECT COUNT(G.ID) CNT , G.ID_EUDR_PRODUZENT 
                 from EUDR_PRODUKT_PRODUZENT_GEOOBJEKT G
                 inner join EUDR_PRODUKT_PRODUZENT on EUDR_PRODUKT_PRODUZENT.ID=G.ID_EUDR_PRODUZENT
                 INNER JOIN  EUDR_PRODUKT ON EUDR_PRODUKT.ID = EUDR_PRODUKT_PRODUZENT.ID_EUDR_PRODUKT
                 WHERE EUDR_PRODUKT.ID_EUDR_KOPF =0{IdKopf}
                 GROUP BY G.ID_EUDR_PRODUZENT
                    ) PG on PG.ID_EUDR_PRODUZENT = P.ID
          WHERE EP.ID_EUDR_KOPF={IdKopf}"
        dtProducent = C_Data.Table(sql)
        dtProducent.TableName = "PRODUZENT"

        sql =
            $"SELECT P.ID
              ,P.ID_EUDR_PRODUKT
              ,P.NAME_LATEIN
              ,P.NAME
          FROM EUDR_PRODUKT_DETAIL P
          INNER JOIN EUDR_PRODUKT EP ON EP.ID = P.ID_EUDR_PRODUKT
          WHERE EP.ID_EUDR_KOPF={IdKopf}"
        dtDetail = C_Data.Table(sql)
        dtDetail.TableName = "DETAIL"

        ' Makes the loaded rows Unchanged so the RowState checks in the save, in
        ' CopyGeoFromReference and in ShowGeoobject start from a clean state.
        dtProdukt.AcceptChanges()
        dtProducent.AcceptChanges()
        dtDetail.AcceptChanges()

        gcProdukt.DataSource = dtProdukt
        gcProduktProducent.DataSource = dtProducent
        gcProduktDetail.DataSource = dtDetail

        If isFirstLoad Then
            gvProdukt.PopulateColumns(dtProdukt)
            gvProduktProducent.PopulateColumns(dtProducent)
            gvProduktDetail.PopulateColumns(dtDetail)

            isFirstLoad = False
        End If


        ' LocateByValue returns Integer.MinValue when the product no longer exists, for example
        ' after it was deleted, and the focus is then left where binding put it.
        If idSelectedProdukt <> 0 Then
            Dim rowProdukt = gvProdukt.LocateByValue("ID", idSelectedProdukt)
            If rowProdukt <> Integer.MinValue Then gvProdukt.FocusedRowHandle = rowProdukt
        End If

        ' Called even when focus did not move, because the child tables were just replaced and the
        ' filter and tab counts must be recomputed.
        UpdateDetailFilter()
    End Sub
    ''' <summary>
    ''' pValue True means view mode and False means edit mode. isEditMode is set first because
    ''' UpdateDetailFilter reads it. BeginUpdate and EndUpdate bundle the layout changes into one
    ''' repaint.
    ''' </summary>
    Public Sub EnableButtons(pValue As Boolean)
        Me.isEditMode = Not pValue
        JalviVia.C_Layout.EnabledGroupBoxDX(Not (pValue), Me.gcControlsKopf)

        gvProdukt.BeginUpdate()
        EnableButtons_Grid(pValue, gvProdukt)
        UpdateDetailFilter()
        gvMem.SetValue(pValue)

        gvProdukt.EndUpdate()
    End Sub

    ''' <summary>
    ''' pValue True makes the view read-only and removes the new-item row, while False makes it
    ''' editable with the new-item row at the bottom. Only the ID column, which carries the delete
    ''' button, gets its edit, focus and read-only flags toggled, and every other column keeps its
    ''' own settings.
    ''' </summary>
    Public Sub EnableButtons_Grid(pValue As Boolean, gv As GridView)
        gv.OptionsBehavior.Editable = Not pValue
        gv.OptionsView.NewItemRowPosition = If(pValue, NewItemRowPosition.None, NewItemRowPosition.Bottom)

        For i As Integer = 0 To gv.Columns.Count - 1
            Dim _fname = gv.Columns(i).FieldName
            Select Case _fname
                Case "ID"
                    gv.Columns(i).OptionsColumn.AllowEdit = Not pValue
                    gv.Columns(i).OptionsColumn.AllowFocus = Not pValue
                    gv.Columns(i).OptionsColumn.ReadOnly = pValue
                Case Else
            End Select
        Next
        gv.LayoutChanged()
    End Sub

    ''' <summary>
    ''' Returns the header ID on success and 0 on the first failed check. Checks run in this order:
    ''' commit the grid edits, required header fields, the date range, header uniqueness, then the
    ''' required fields of every product and child. Writing follows: a new header is inserted, then
    ''' the header fields, products with their children, deletions, a reload, and the final custom
    ''' check.
    ''' </summary>
    Public Function ActionSave() As Integer
        ' Validates the control so the value of the focused header editor is committed before it
        ' is read.
        DirectCast(Me, Object).Validate()
        '--- Abgab Pflicht Daten
        If Not PostGridChanges(gvProduktProducent, "4627") Then
            Return 0
        End If
        If Not PostGridChanges(gvProduktDetail, "4994") Then
            Return 0
        End If
        If Not PostGridChanges(gvProdukt, "4596") Then
            Return 0
        End If

        ' Checks the required editors inside the header group.
        If Not LanviVo.C_Layout.RequiredCheckDX(Nothing, Me.gcControlsKopf) Then
            Return 0
        End If

        ' The range is compared only when both dates are filled, so an open start or end is
        ' accepted.
        If Me.ucdDatumVon.Value <> "" AndAlso Me.ucdDatumBis.Value <> "" Then
            If Me.ucdDatumVon.ValueDate > Me.ucdDatumBis.ValueDate Then
                LanviVo.C_MssgBox.Meldung("FE-GL-43{" & Me.ucdDatumVon.ValueCaption & "}{" & Me.ucdDatumBis.ValueCaption & "}", LanviVo.ucMssgBoxTyp.Warnen, "", "")
                Me.ucdDatumBis.Focus()
                Return 0
            End If
        End If

        ' Uniqueness is checked against the database, excluding this header's own ID.
        If Not CheckUniq(uctReferenznummer.Value, uctVerifikationsnummer.Value, uctUUID.Value) Then
            C_MssgBox.ucMssgBox("Die Kombination aus REFERENZNUMMER und VERIFIZIERUNGSNUMMER bzw. UUID muss eindeutig sein.$", ucMssgBoxTyp.Warnen, "", "")
            uctReferenznummer.Focus()
            Return 0
        End If


        '--- Check Grid
        Dim rowsProdukt As DataRow() = dtProdukt.Select()

        ' Select() without arguments returns current rows only, so deleted rows are skipped here
        ' and reading their ID cannot fail.
        For Each dr As DataRow In rowsProdukt
            Dim idProdukt As Integer = dr("ID")

            ' A product lacking its code, description or mass in kg is focused and marked, and the
            ' save stops.
            If HasEmptyField(dr, "NHM_NUMMER", "BESCHREIBUNG", "MASSE_KG") Then
                ShowInvalidRow(gvProdukt, idProdukt, Nothing, "4596")
                Return 0
            End If

            ' The children of every product are checked, including those hidden by the filter.
            ' ShowInvalidRow then switches focus to the owning product so the faulty row becomes
            ' visible.
            Dim rowProducent As DataRow() = dtProducent.Select("ID_EUDR_PRODUKT = " & idProdukt)

            For Each r As DataRow In rowProducent
                If HasEmptyField(r, "NAME", "ID_T_NATIONEN") Then
                    ShowInvalidRow(gvProduktProducent, idProdukt, r("ID"), "4627")
                    Return 0
                End If
            Next

            Dim rowDetail As DataRow() = dtDetail.Select("ID_EUDR_PRODUKT = " & idProdukt)

            For Each r As DataRow In rowDetail
                If HasEmptyField(r, "NAME", "NAME_LATEIN") Then
                    ShowInvalidRow(gvProduktDetail, idProdukt, r("ID"), "4994")
                    Return 0
                End If
            Next
        Next


        ' The procedure returns the new header ID in the first cell of its result, and the product
        ' rows written below then reference it.
        If IdKopf = 0 Then 'nur insert idKopf
            Dim wv = "midetor_EUDR_KOPF_INS"
            Dim Params = {C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                          C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User)}
            Me.IdKopf = C_Data.Table(wv, Params).Rows(0)(0)
        End If


        '--- Kopf save
        LanviVo.C_Layout.ExecuteFormatSQL("EUDR_KOPF", "ID", IdKopf,
                                  {{If(IdKopf = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                   {If(IdKopf = 0, "DATUM", ""), "GETDATE()"},
                                   {If(IdKopf = 0, "ID_ACL", ""), C_SharedData.ID_ACL},
                                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                    {"DATUM_ANDERUNG", "GETDATE()"},
                                    {"ID_ACL_ORG", uchAclOrg},
                                    {"REFERENZNUMMER", uctReferenznummer},
                                    {"VERIFIZIERUNGSNUMMER", uctVerifikationsnummer},
                                    {"UUID", uctUUID},
                                    {"DATUM_VON", ucdDatumVon},
                                    {"DATUM_BIS", ucdDatumBis},
                                    {"NAME", uctName},
                                    {"ID_T_OPERATOR_TYPE", uchOperator},
                                    {"ID_T_ACTIVITY_TYPE", uchAktivitat},
                                    {"ID_T_NATIONEN_ACTIVITY", uchNationenAktiv},
                                    {"ID_T_NATIONEN_ENTRY", uchNationenEintrit},
                                    {"BEMERKUNG", ucrBemerkung}
                                  })


        ' The write pass. A product with a temporary negative ID is passed as 0, while stored
        ' products keep their positive ID. Children are selected by the original ID, because that
        ' is what their ID_EUDR_PRODUKT holds, and are written with the value that idProdukt has
        ' after the product's write.
        Dim rowsProduktSave As DataRow() = dtProdukt.Select()
        For Each dr As DataRow In rowsProduktSave
            Dim idOriginalProdukt As Integer = dr("ID")
            Dim idProdukt As Integer = If(idOriginalProdukt > 0, idOriginalProdukt, 0)
            '--- Produkt Table
            LanviVo.C_Layout.ExecuteFormatSQL("EUDR_PRODUKT", "ID", idProdukt,
                                    {{"ID_EUDR_KOPF", IdKopf},
                                          {"NHM_NUMMER", dr.ToFieldValue(Of String)("NHM_NUMMER")},
                                          {"BESCHREIBUNG", dr.ToFieldValue(Of String)("BESCHREIBUNG")},
                                          {"MASSE_KG", dr.ToFieldValue(Of Decimal?)("MASSE_KG")},
                                          {"MASSE_FM", dr.ToFieldValue(Of Decimal?)("MASSE_FM")},
                                          {"GEO_OBJEKTE_SICHTBAR", dr.ToFieldValue(Of Boolean)("GEO_OBJEKTE_SICHTBAR")}})
            '--- Produzent
            Dim rowsProducent As DataRow() = dtProducent.Select("ID_EUDR_PRODUKT = " & idOriginalProdukt)
            ' Producers are written the same way, with 0 for unsaved rows and the stored ID
            ' otherwise. Nullable columns are passed as Nothing when the cell is empty.
            For Each drProducent As DataRow In rowsProducent
                Dim idOriginalProducent As Integer = drProducent("ID")
                Dim idProducent As Integer = If(idOriginalProducent > 0, idOriginalProducent, 0)
                LanviVo.C_Layout.ExecuteFormatSQL("EUDR_PRODUKT_PRODUZENT", "ID", idProducent, {
                                                     {"ID_EUDR_PRODUKT", idProdukt},
                                                     {"NAME", drProducent.ToFieldValue(Of String)("NAME")},
                                                     {"BESCHREIBUNG", drProducent.ToFieldValue(Of String)("BESCHREIBUNG")},
                                                     {"ID_T_NATIONEN", drProducent.ToFieldValue(Of Nullable(Of Integer))("ID_T_NATIONEN")},
                                                     {"ID_ADR", drProducent.ToFieldValue(Of Nullable(Of Integer))("ID_ADR")},
                                                     {"ID_OBRINO_KOPF", drProducent.ToFieldValue(Of Nullable(Of Integer))("ID_OBRINO_KOPF")},
                                                     {"ID_AUFTRAG_KOPF", drProducent.ToFieldValue(Of Nullable(Of Integer))("ID_AUFTRAG_KOPF")},
                                                     {"ID_ADR_LAGERPLATZ", drProducent.ToFieldValue(Of Nullable(Of Integer))("ID_ADR_LAGERPLATZ")},
                                                     {"ID_T_QUASATOR", drProducent.ToFieldValue(Of Nullable(Of Integer))("ID_T_QUASATOR")},
                                                     {"ID_T_GEMARKUNG", drProducent.ToFieldValue(Of Nullable(Of Integer))("ID_T_GEMARKUNG")}
                                                     })
                ' Runs after the producer is written and is skipped for producers still at ID 0,
                ' because geo objects need a stored producer to attach to.
                CopyGeoFromReference(drProducent, idProducent)
            Next
            '--- detail
            Dim rowsDetail As DataRow() = dtDetail.Select("ID_EUDR_PRODUKT = " & idOriginalProdukt)
            ' Detail rows follow the same 0-for-new rule as producers.
            For Each drDetail As DataRow In rowsDetail
                Dim idOriginalDetail As Integer = drDetail("ID")
                Dim idDetail As Integer = If(idOriginalDetail > 0, idOriginalDetail, 0)
                LanviVo.C_Layout.ExecuteFormatSQL("EUDR_PRODUKT_DETAIL", "ID", idDetail,
                                        {{"ID_EUDR_PRODUKT", idProdukt},
                                             {"NAME", drDetail.ToFieldValue(Of String)("NAME")},
                                             {"NAME_LATEIN", drDetail.ToFieldValue(Of String)("NAME_LATEIN")}
                                             })
            Next
        Next

        ' Deleted rows expose their ID only through the Original version. Rows with a temporary
        ' negative ID were never stored and are skipped. Producers and details are removed before
        ' their products.
        For Each drProduzent As DataRow In dtProducent.Select("", "", DataViewRowState.Deleted)
            Dim idDeletedProducent As Integer = drProduzent("ID", DataRowVersion.Original)
            If idDeletedProducent > 0 Then C_EUDR.Delete_ProduktProducent(idDeletedProducent)
        Next
        For Each drDetail As DataRow In dtDetail.Select("", "", DataViewRowState.Deleted)
            Dim idDeletedDetail As Integer = drDetail("ID", DataRowVersion.Original)
            If idDeletedDetail > 0 Then C_EUDR.Delete_ProduktDetail(idDeletedDetail)
        Next
        For Each drProdukt As DataRow In dtProdukt.Select("", "", DataViewRowState.Deleted)
            Dim idDeletedProdukt As Integer = drProdukt("ID", DataRowVersion.Original)
            If idDeletedProdukt > 0 Then C_EUDR.Delete_Produkt(idDeletedProdukt)
        Next


        ' Returns to view mode and reloads, which resets the temporary IDs and clears all row
        ' states.
        EnableButtons(True)
        RefreshData()


        ' The data is already written at this point. A result below 1 from the custom check puts
        ' the control back into edit mode and reports 0 to the caller.
        If C_EUDR.CustPrufungOnSave(IdKopf) < 1 Then
            EnableButtons(False)
            Return 0
        Else
            Return IdKopf
        End If
    End Function

    ''' <summary>
    ''' CloseEditor posts the cell value, and UpdateCurrentRow returns False when ValidateRow
    ''' rejects the row. A failing child grid also brings its tab forward so the marked cell is
    ''' visible.
    ''' </summary>
    Private Function PostGridChanges(gv As GridView, captionKey As String) As Boolean
        gv.CloseEditor()

        If Not gv.UpdateCurrentRow() Then
            If Not (gv Is gvProdukt) Then 'switch to required tabpage for user to se where is error
                xtcProduktDetail.SelectedTabPage = If(gv Is gvProduktProducent, xtpProducent, xtpDetail)
            End If

            LanviVo.C_MssgBox.ucMssgBox("FE-GL-35{" & colString(captionKey) & "}", LanviVo.ucMssgBoxTyp.Warnen, "", "")
            gv.GridControl.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' A field counts as empty when it is DBNull or its text is "". A mass of 0 renders as "0", so
    ''' it counts as filled.
    ''' </summary>
    Private Function HasEmptyField(dr As DataRow, ParamArray fields As String()) As Boolean
        For Each field As String In fields
            If IsDBNull(dr(field)) OrElse dr(field).ToString = "" Then Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' Focuses the product that owns the faulty row, then for a child grid selects the matching tab
    ''' and focuses the child row. The matching row validator runs to place the error mark on the
    ''' first empty required column, and the warning names the grid by its caption.
    ''' </summary>
    Private Sub ShowInvalidRow(gv As GridView, idProdukt As Integer, idDetail As Object, captionKey As String)
        gvProdukt.FocusedRowHandle = gvProdukt.LocateByValue("ID", idProdukt)

        If gv Is gvProdukt Then
            ValidDataRowProdukt(gvProdukt.FocusedRowHandle)
        Else
            xtcProduktDetail.SelectedTabPage = If(gv Is gvProduktProducent, xtpProducent, xtpDetail)
            gv.FocusedRowHandle = gv.LocateByValue("ID", idDetail)
            If gv Is gvProduktProducent Then
                ValidDataRowProduktProducent(gv.FocusedRowHandle, gv)
            Else
                ValidDataRowProduktDetail(gv.FocusedRowHandle, gv)
            End If
        End If

        LanviVo.C_MssgBox.ucMssgBox("FE-GL-35{" & colString(captionKey) & "}", LanviVo.ucMssgBoxTyp.Warnen, "", "")
        gv.GridControl.Focus()
    End Sub

    ''' <summary>
    ''' Enters edit mode and puts the cursor on the reference number. The isNew argument is not read
    ''' here.
    ''' </summary>
    Public Function ActionEdit(isNew As Boolean) As Boolean
        EnableButtons(False)
        uctReferenznummer.Focus()
        Return True
    End Function

    ''' <summary>
    ''' Leaves edit mode and discards all unsaved edits by reloading from the database.
    ''' </summary>
    Public Sub ActionEditCancel()
        EnableButtons(True)
        RefreshData()
    End Sub

#Region "Funktions Edit"
    ''' <summary>
    ''' Fills the header lookups: both nation pickers from the permitted nations in list order, the
    ''' operator types with their default flag, and the user's ACL organisations.
    ''' </summary>
    Private Sub ValueData()
        LanviVo.C_Comm.uchSQL(uchNationenAktiv, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR")
        LanviVo.C_Comm.uchSQL(uchNationenEintrit, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR")

        LanviVo.C_Comm.uchSQL(uchOperator, "SELECT T_OPERATOR_TYPE.ID,T_OPERATOR_TYPE.KURZ,T_OPERATOR_TYPE.LANG , ISNULL(T_OPERATOR_TYPE.STANDART,0) _STANDART FROM T_OPERATOR_TYPE WHERE T_OPERATOR_TYPE.UNZULASSIG=0 ORDER BY T_OPERATOR_TYPE.LDNR")
        LanviVo.C_Comm.uchSQL(uchAclOrg, C_Uni.SQL_ACL_USER_ALL(False))
    End Sub


    ''' <summary>
    ''' When a UUID is given it must not occur on any other header. Otherwise, the pair of reference
    ''' and verification numbers must not occur on any other header. For a new header IdKopf is 0,
    ''' so all stored headers are compared.
    ''' </summary>
    Private Function CheckUniq(referenznummer As String, verifizierungsnummer As String, uuid As String) As Boolean
        If Not String.IsNullOrEmpty(uuid) Then
            If C_Data.Table("SELECT COUNT(UUID) CNT FROM EUDR_KOPF WHERE UUID =" & uuid.ToSQL() & " and ID <>" & IdKopf).Rows(0)(0) > 0 Then
                Return False
            End If
        Else
            If C_Data.Table("SELECT COUNT(ID) CNT FROM EUDR_KOPF WHERE REFERENZNUMMER =" & referenznummer.ToSQL() & " and VERIFIZIERUNGSNUMMER =" & verifizierungsnummer.ToSQL() & " and ID <>" & IdKopf).Rows(0)(0) > 0 Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' True when a UUID is given or when both numbers are given. For example, reference "A" with an
    ''' empty verification number and an empty UUID gives False.
    ''' </summary>
    Public Function CheckRequiredOld(referenznummer As String, verifizierungsnummer As String, uuid As String) As Boolean
        If Not String.IsNullOrEmpty(uuid) Then Return True

        If Not (String.IsNullOrEmpty(referenznummer) OrElse String.IsNullOrEmpty(verifizierungsnummer)) Then Return True

        Return False
    End Function
#End Region

    ''' <summary>
    ''' Yields -1, -2 and so on. The save and delete loops treat IDs of 0 or below as unsaved, so
    ''' these never reach the database as keys.
    ''' </summary>
    Private Function getNewId() As Integer
        tmpNewID -= 1
        Return tmpNewID
    End Function

#Region "Grid SetColumn"

    ''' <summary>
    ''' Sets captions and editors by field name, then hides every column and shows the listed ones
    ''' in the listed order. A listed column missing from the view is skipped.
    ''' </summary>
    Private Sub SetColumn_Produkt()
        For i As Integer = 0 To gvProdukt.Columns.Count - 1
            Dim col = gvProdukt.Columns(i).FieldName
            Select Case col
                Case "ID"
                    gvProdukt.Columns(i).Caption = colString.Item("11")
                    ' The ID column shows a delete button instead of the number and is skipped by
                    ' focus and tab navigation.
                    gvProdukt.Columns(i).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE", AddressOf ButtonDeleteProduktClick)
                    gvProdukt.Columns(i).OptionsColumn.AllowFocus = False
                    gvProdukt.Columns(i).OptionsColumn.TabStop = False

                Case "NHM_NUMMER"
                    gvProdukt.Columns(i).Caption = colString.Item("4620")
                    ' Code picker limited to 8 characters that also accepts typed codes. Choosing
                    ' a known code fills the description.
                    Dim ribe As RepositoryItemLookUpEdit = lueTextEdit(8, valueData_NHM())
                    gvProdukt.Columns(i).ColumnEdit = ribe
                    AddHandler ribe.EditValueChanged, AddressOf OnReposiroyNHM_Changed
                Case "BESCHREIBUNG"
                    gvProdukt.Columns(i).Caption = colString.Item("4619")
                    gvProdukt.Columns(i).ColumnEdit = C_GridDX.FormatColText(75)
                Case "MASSE_KG"
                    gvProdukt.Columns(i).Caption = colString.Item("4621")
                    ' Mass in kg is shown as whole numbers, while FM is shown with three decimals.
                    gvProdukt.Columns(i).ColumnEdit = C_GridDX.FormatColNum("###,###,##0")
                Case "MASSE_FM"
                    gvProdukt.Columns(i).Caption = colString.Item("4622")
                    gvProdukt.Columns(i).ColumnEdit = C_GridDX.FormatColNum("###,###,##0.000")
                Case "GEO_OBJEKTE_SICHTBAR"
                    gvProdukt.Columns(i).Caption = colString.Item("4625")
                Case "ID_EUDR_KOPF"
                    gvProdukt.Columns(i).Visible = False
                    gvProdukt.Columns(i).OptionsColumn.ShowInCustomizationForm = False

            End Select

        Next

        Dim visCols = New List(Of String)() From {
                    "ID", "NHM_NUMMER", "BESCHREIBUNG", "MASSE_KG", "MASSE_FM",
                    "GEO_OBJEKTE_SICHTBAR"
                }

        For i As Integer = 0 To gvProdukt.Columns.Count - 1
            gvProdukt.Columns(i).Visible = False
        Next

        For i As Integer = 0 To visCols.Count - 1
            If gvProdukt.Columns(visCols(i)) IsNot Nothing Then
                gvProdukt.Columns(visCols(i)).VisibleIndex = i
                gvProdukt.Columns(visCols(i)).Visible = True
            End If
        Next

        gvProdukt.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Attaches captions and editors for the producer grid. isLoad additionally resets which
    ''' columns are visible and in what order.
    ''' </summary>
    Private Sub SetColumn_Producent(gv As GridView, isLoad As Boolean)
        For i As Integer = 0 To gv.Columns.Count - 1
            Dim col = gv.Columns(i).FieldName
            Select Case col
                Case "ID"
                    gv.Columns(i).Caption = colString.Item("11")
                    ' The delete button's lambda captures gv, so the click deletes from the grid
                    ' it belongs to.
                    gv.Columns(i).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE", Function() ButtonDeleteDetailClick(gv))
                    gv.Columns(i).OptionsColumn.AllowFocus = False
                    gv.Columns(i).OptionsColumn.TabStop = False
                Case "NAME"
                    gv.Columns(i).Caption = colString.Item("4618")
                    gv.Columns(i).ColumnEdit = C_GridDX.FormatColText(150)
                    ' A 150-character text editor whose button opens the address search.
                    gv.Columns(i).ColumnEdit = getRepositoryTextHelpBtn(150, "ADR", AddressOf ShowHelpADR)
                Case "ID_T_NATIONEN"
                    gv.Columns(i).Caption = colString.Item("4455")
                    Dim sql As String = "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO KURZ,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR"
                    ' Nation picker showing the short code from the permitted nations.
                    gv.Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(sql), "KURZ")
                Case "BESCHREIBUNG"
                    gv.Columns(i).Caption = colString.Item("4619")
                    gv.Columns(i).ColumnEdit = getRepositoryTextHelpBtn(150, "BESCHREIBUNG", AddressOf ShowHelpBeschreibung)
                Case "GEO_ANZAHL"
                    gv.Columns(i).Caption = colString.Item("3466") ' geo
                    ' The geo column shows only a globe button with the count hidden. The button
                    ' opens the map for the producer, and ShowAlways keeps it drawn without
                    ' entering the cell.
                    Dim ribeInfoKoor As New RepositoryItemButtonEdit With {
                        .AutoHeight = False,
                        .Name = "riGvBtnGeo"
                    }
                    ribeInfoKoor.Buttons(0).Kind = ButtonPredefines.Glyph
                    ribeInfoKoor.Buttons(0).ImageOptions.SvgImage = C_ResIconsSVG.GetImageByName("business_world")
                    ribeInfoKoor.Buttons(0).ImageOptions.SvgImageSize = New Size(16, 16)
                    ribeInfoKoor.TextEditStyle = TextEditStyles.HideTextEditor
                    AddHandler ribeInfoKoor.ButtonClick, AddressOf GeoBtn_Click
                    gv.Columns(i).ColumnEdit = ribeInfoKoor
                    gv.Columns(i).ShowButtonMode = ShowButtonModeEnum.ShowAlways

                Case Else
                    ' Reference ID columns not handled above are hidden and kept out of the column
                    ' chooser.
                    If gv.Columns(i).FieldName.StartsWith("ID_") Then
                        gv.Columns(i).Visible = False
                        gv.Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    End If
            End Select
        Next

        If isLoad Then
            Dim visCols = New List(Of String)() From {
                    "ID", "NAME", "ID_T_NATIONEN", "BESCHREIBUNG", "GEO_ANZAHL"
                }

            For i As Integer = 0 To gv.Columns.Count - 1
                gv.Columns(i).Visible = False
            Next

            For i As Integer = 0 To visCols.Count - 1
                If gv.Columns(visCols(i)) IsNot Nothing Then
                    gv.Columns(visCols(i)).VisibleIndex = i
                    gv.Columns(visCols(i)).Visible = True
                End If
            Next

            gv.BestFitColumns()
        End If
    End Sub

    ''' <summary>
    ''' The Latin and common name columns both use lookups over the same wood-type table with the
    ''' roles swapped. Choosing a known name in one column fills the other.
    ''' </summary>
    Private Sub SetColumn_Detail(gv As GridView, isLoad As Boolean)
        For i As Integer = 0 To gv.Columns.Count - 1
            Dim col = gv.Columns(i).FieldName
            Select Case col
                Case "ID"
                    gv.Columns(i).Caption = colString.Item("11")
                    gv.Columns(i).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE", Function() ButtonDeleteDetailClick(gv))
                    gv.Columns(i).OptionsColumn.AllowFocus = False
                    gv.Columns(i).OptionsColumn.TabStop = False
                Case "NAME_LATEIN"
                    gv.Columns(i).Caption = colString.Item("4992")
                    Dim ribe = lueTextEdit(200, valueData_HA(True))
                    gv.Columns(i).ColumnEdit = ribe
                    ' The lambda supplies the direction, so one handler serves both columns.
                    AddHandler ribe.EditValueChanged, Sub(s, e) OnReposiroyHA_Changed(True, s)
                Case "NAME"
                    gv.Columns(i).Caption = colString.Item("4993")
                    Dim ribe = lueTextEdit(200, valueData_HA(False))
                    gv.Columns(i).ColumnEdit = ribe
                    AddHandler ribe.EditValueChanged, Sub(s, e) OnReposiroyHA_Changed(False, s)

                Case Else
                    If gv.Columns(i).FieldName.StartsWith("ID_") Then
                        gv.Columns(i).Visible = False
                        gv.Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    End If
            End Select
        Next

        If isLoad Then
            Dim visCols = New List(Of String)() From {
                    "ID", "NAME_LATEIN", "NAME"
                }
            For i As Integer = 0 To gv.Columns.Count - 1
                gv.Columns(i).Visible = False
            Next

            For i As Integer = 0 To visCols.Count - 1
                If gv.Columns(visCols(i)) IsNot Nothing Then
                    gv.Columns(visCols(i)).VisibleIndex = i
                    gv.Columns(visCols(i)).Visible = True
                End If
            Next

            gv.BestFitColumns()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Does nothing outside edit mode. On the new-item row it only cancels the pending row.
    ''' Otherwise it deletes the focused product's producers and details first, so the save finds
    ''' them in the Deleted state, then deletes the product and refreshes the child filter.
    ''' </summary>
    Private Function ButtonDeleteProduktClick() As Object
        If Not isEditMode Then Return False

        If gvProdukt.FocusedRowHandle < 0 Then
            gvProdukt.CloseEditor()
            gvProdukt.CancelUpdateCurrentRow()
            Return True
        End If

        Dim idProdukt As Integer = getFocusedProduktId()

        For Each dr As DataRow In dtProducent.Select("ID_EUDR_PRODUKT = " & idProdukt)
            dr.Delete()
        Next

        For Each dr As DataRow In dtDetail.Select("ID_EUDR_PRODUKT = " & idProdukt)
            dr.Delete()
        Next

        gvProdukt.DeleteRow(gvProdukt.FocusedRowHandle)

        UpdateDetailFilter()

        Return True
    End Function

    ''' <summary>
    ''' Cancels an unfinished new row or deletes the focused child row. Outside edit mode it does
    ''' nothing.
    ''' </summary>
    Private Function ButtonDeleteDetailClick(view As DevExpress.XtraGrid.Views.Grid.GridView) As Object
        If Not isEditMode Then Return False

        If view.FocusedRowHandle < 0 Then
            view.CloseEditor()
            view.CancelUpdateCurrentRow()
            Return True
        Else
            view.DeleteRow(view.FocusedRowHandle)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Reads the focused row's ID through a decimal conversion, returning 0 when no data row is
    ''' focused.
    ''' </summary>
    Private Function getGridFocusedRowId(view As DevExpress.XtraGrid.Views.Grid.GridView) As Integer
        If view.FocusedRowHandle >= 0 Then
            Return Convert.ToInt32(c_format.to_decimal(view.GetDataRow(view.FocusedRowHandle)("ID").ToString))
        Else
            Return 0
        End If
    End Function

#Region "Funktions Edit"
    ''' <summary>
    ''' Builds a text editor with a single plain button that calls onClickAction. actionName only
    ''' forms the repository item's name.
    ''' </summary>
    Private Function getRepositoryTextHelpBtn(maxLength As Integer, actionName As String, onClickAction As Func(Of Boolean)) As RepositoryItemButtonEdit
        Dim btn As New RepositoryItemButtonEdit()
        btn.Buttons.Clear()
        btn.AutoHeight = False
        btn.Buttons.AddRange(New EditorButton() {New EditorButton()})
        btn.Name = String.Format("ribeBTN{0}", actionName)
        btn.TextEditStyle = TextEditStyles.Standard
        btn.MaxLength = maxLength
        AddHandler btn.ButtonClick, Sub() onClickAction()

        Return btn
    End Function

    ''' <summary>
    ''' Checks the required product columns of the row. The first empty one gets the error text and
    ''' the check stops. A DBNull cell converts to "", so it is caught as empty.
    ''' </summary>
    Private Function ValidDataRowProdukt(rowIndex As Integer) As Boolean
        For iCol As Integer = 0 To gvProdukt.Columns.Count - 1
            Dim nameCol As String = gvProdukt.Columns(iCol).FieldName
            Select Case nameCol
                Case "NHM_NUMMER", "BESCHREIBUNG", "MASSE_KG"
                    If gvProdukt.GetRowCellValue(rowIndex, gvProdukt.Columns(iCol).FieldName) Is Nothing OrElse gvProdukt.GetRowCellValue(rowIndex, gvProdukt.Columns(iCol).FieldName).ToString = "" Then
                        gvProdukt.SetColumnError(gvProdukt.Columns(iCol), colString.Item("2698"))
                        Return False
                    End If
            End Select
        Next
        Return True
    End Function

    ''' <summary>
    ''' Same check for the producer name and nation.
    ''' </summary>
    Private Function ValidDataRowProduktProducent(rowIndex As Integer, view As GridView) As Boolean
        For iCol As Integer = 0 To view.Columns.Count - 1
            Dim nameCol As String = view.Columns(iCol).FieldName
            Select Case nameCol
                Case "NAME", "ID_T_NATIONEN"
                    If view.GetRowCellValue(rowIndex, view.Columns(iCol).FieldName) Is Nothing OrElse view.GetRowCellValue(rowIndex, view.Columns(iCol).FieldName).ToString = "" Then
                        view.SetColumnError(view.Columns(iCol), colString.Item("2698"))
                        Return False
                    End If
            End Select
        Next
        Return True
    End Function

    ''' <summary>
    ''' Same check for the two detail names.
    ''' </summary>
    Private Function ValidDataRowProduktDetail(rowIndex As Integer, view As GridView) As Boolean
        For iCol As Integer = 0 To view.Columns.Count - 1
            Dim nameCol As String = view.Columns(iCol).FieldName
            Select Case nameCol
                Case "NAME", "NAME_LATEIN"
                    If view.GetRowCellValue(rowIndex, view.Columns(iCol).FieldName) Is Nothing OrElse view.GetRowCellValue(rowIndex, view.Columns(iCol).FieldName).ToString = "" Then
                        view.SetColumnError(view.Columns(iCol), colString.Item("2698"))
                        Return False
                    End If
            End Select
        Next
        Return True
    End Function

    ''' <summary>
    ''' Rejecting the row keeps the focus on it until the required cells are filled. A valid row is
    ''' committed straight away.
    ''' </summary>
    Private Sub gvProdukt_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvProdukt.ValidateRow
        e.Valid = ValidDataRowProdukt(e.RowHandle)
        If e.Valid Then
            gvProdukt.UpdateCurrentRow()
        End If
    End Sub

    Private Sub gvProduktProducent_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvProduktProducent.ValidateRow
        Dim view = TryCast(sender, GridView)
        e.Valid = ValidDataRowProduktProducent(e.RowHandle, view)
        If e.Valid Then
            view.UpdateCurrentRow()
        End If
    End Sub

    Private Sub gvProduktDetail_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvProduktDetail.ValidateRow
        Dim view = TryCast(sender, GridView)
        e.Valid = ValidDataRowProduktDetail(e.RowHandle, view)
        If e.Valid Then
            view.UpdateCurrentRow()
        End If
    End Sub

    ''' <summary>
    ''' Deferred with BeginInvoke so the filter is recomputed after the grid finishes its own row
    ''' update.
    ''' </summary>
    Private Sub gvProdukt_RowUpdated(sender As Object, e As RowObjectEventArgs) Handles gvProdukt.RowUpdated
        BeginInvoke(CType(AddressOf UpdateDetailFilter, MethodInvoker))
    End Sub

    ''' <summary>
    ''' Assigns a temporary negative ID at once, so child rows can refer to the new product. The
    ''' deferred UpdateCurrentRow commits the row after the event completes, instead of re-entering
    ''' the grid inside it.
    ''' </summary>
    Private Sub gvProdukt_InitNewRow(sender As Object, e As InitNewRowEventArgs) Handles gvProdukt.InitNewRow
        gvProdukt.SetRowCellValue(e.RowHandle, "ID", getNewId())

        BeginInvoke(CType(Sub()
                              gvProdukt.UpdateCurrentRow()
                              UpdateDetailFilter()
                          End Sub, MethodInvoker))
    End Sub

    ''' <summary>
    ''' A new detail row takes a temporary ID and the focused product's ID. The child grids are
    ''' editable only while a product is focused.
    ''' </summary>
    Private Sub gvProduktDetail_InitNewRow(sender As Object, e As InitNewRowEventArgs) Handles gvProduktDetail.InitNewRow
        Dim view As GridView = TryCast(sender, GridView)
        view.SetRowCellValue(e.RowHandle, "ID", getNewId())
        view.SetRowCellValue(e.RowHandle, "ID_EUDR_PRODUKT", getFocusedProduktId())
        BeginInvoke(CType(Sub()
                              view.UpdateCurrentRow()
                          End Sub, MethodInvoker))
    End Sub

    ''' <summary>
    ''' A new producer row is initialised the same way as a detail row.
    ''' </summary>
    Private Sub gvProduktProducent_InitNewRow(sender As Object, e As InitNewRowEventArgs) Handles gvProduktProducent.InitNewRow
        Dim view As GridView = TryCast(sender, GridView)
        view.SetRowCellValue(e.RowHandle, "ID", getNewId())
        view.SetRowCellValue(e.RowHandle, "ID_EUDR_PRODUKT", getFocusedProduktId())

        BeginInvoke(CType(Sub()
                              view.UpdateCurrentRow()
                          End Sub, MethodInvoker))
    End Sub


    ''' <summary>
    ''' Marks the editor of the new-item row as modified, so the grid treats the row as edited even
    ''' if the user leaves it without typing.
    ''' </summary>
    Private Sub gv_ShownEditor(sender As Object, e As EventArgs) Handles gvProduktProducent.ShownEditor,
        gvProdukt.ShownEditor, gvProduktDetail.ShownEditor

        Dim view As GridView = TryCast(sender, GridView)
        If view.IsNewItemRow(view.FocusedRowHandle) AndAlso view.ActiveEditor IsNot Nothing Then
            view.ActiveEditor.IsModified = True
        End If
    End Sub


    ''' <summary>
    ''' Suppresses the grid's default error dialog. The row stays focused with the column error mark
    ''' from the validators as the only feedback.
    ''' </summary>
    Private Sub gv_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvProduktProducent.InvalidRowException,
        gvProdukt.InvalidRowException, gvProduktDetail.InvalidRowException

        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub


    ''' <summary>
    ''' KURZ serves as both display and stored value, so the cell stores the text itself.
    ''' AcceptEditorTextAsNewValue lets typed text outside the list be kept, and the popup filters
    ''' by the start of the text.
    ''' </summary>
    Private Function lueTextEdit(maxLength As Integer, dt As DataTable) As RepositoryItemLookUpEdit
        Dim ribe As New RepositoryItemLookUpEdit() With {
            .AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.True,
            .DataSource = dt,
            .DisplayMember = "KURZ",
            .ValueMember = "KURZ",
            .NullText = "",
            .PopupFilterMode = PopupFilterMode.StartsWith,
            .ShowHeader = True,
            .ShowFooter = False,
            .TextEditStyle = TextEditStyles.Standard,
            .MaxLength = maxLength
        }


        Return ribe
    End Function

    ''' <summary>
    ''' Codes come back as KURZ with their long text, ordered by list position then code.
    ''' </summary>
    Private Function valueData_NHM() As DataTable
        Dim dt As DataTable = C_Data.Table("SELECT T_EUDR_NHM.NUMMER KURZ , T_EUDR_NHM.LANG from T_EUDR_NHM WHERE T_EUDR_NHM.UNZULASSIG = 0 ORDER BY T_EUDR_NHM.LDNR,T_EUDR_NHM.NUMMER")
        dt.Columns("KURZ").Caption = colString.Item("2483")
        dt.Columns("LANG").Caption = colString.Item("1071")
        Return dt
    End Function

    ''' <summary>
    ''' Copies the long text of the chosen code into the description, cut to 75 characters to fit
    ''' that column's 75-character editor. For example, a 90-character text keeps its first 75
    ''' characters. Typed codes that are not in the list change nothing.
    ''' </summary>
    Private Sub OnReposiroyNHM_Changed(sender As Object, e As EventArgs)
        Dim lue As LookUpEdit = TryCast(sender, LookUpEdit)
        If lue Is Nothing OrElse lue.EditValue Is Nothing Then Exit Sub
        Dim drv As DataRowView = TryCast(lue.Properties.GetDataSourceRowByKeyValue(lue.EditValue), DataRowView)
        If drv Is Nothing Then Exit Sub
        Dim besch As String = drv("LANG").ToString()
        If besch.Length > 75 Then
            besch = besch.Substring(0, 75)
        End If

        gvProdukt.SetFocusedRowCellValue("BESCHREIBUNG", besch)
    End Sub

    ''' <summary>
    ''' With isLatin True, KURZ is the Latin name and LANG the common name, and with False the two
    ''' are swapped. Missing names fall back to the short name in either case.
    ''' </summary>
    Private Function valueData_HA(isLatin As Boolean) As DataTable
        Dim selKurz = "ISNULL(T_HOLZART_ELD.LATEIN,T_HOLZART_ELD.KURZ) "
        Dim selLang = "ISNULL(T_HOLZART_ELD.LANG,T_HOLZART_ELD.KURZ) "
        Dim sql = "select " + If(isLatin, selKurz, selLang) + " KURZ ," + If(isLatin, selLang, selKurz) + " LANG  from T_HOLZART_ELD WHERE T_HOLZART_ELD.UNZULASSIG = 0 ORDER BY T_HOLZART_ELD.LDNR, KURZ"
        Dim dt As DataTable = C_Data.Table(sql)
        dt.Columns("KURZ").Caption = If(isLatin, colString.Item("4992"), colString.Item("4993"))
        dt.Columns("LANG").Caption = If(isLatin, colString.Item("4993"), colString.Item("4992"))
        Return dt
    End Function


    ''' <summary>
    ''' Reloads the list, finds the entry whose KURZ equals the chosen text and writes its LANG into
    ''' the other name column of the focused detail row, then commits the row. A text not found in
    ''' the list leaves the other column unchanged.
    ''' </summary>
    Private Function OnReposiroyHA_Changed(isLatin As Boolean, lue As LookUpEdit)
        If lue.EditValue Is Nothing Then
            Return Nothing
        End If

        With gvProduktDetail
            Dim row = valueData_HA(isLatin).AsEnumerable().Select(Function(r) r).Where(Function(w) w.Field(Of String)("KURZ") = lue.EditValue.ToString()).FirstOrDefault()

            If row IsNot Nothing Then
                If isLatin Then
                    .SetFocusedRowCellValue("NAME", row("LANG").ToString())
                Else
                    .SetFocusedRowCellValue("NAME_LATEIN", row("LANG").ToString())
                End If

                .CloseEditor()
                .UpdateCurrentRow()
            End If

            Return Nothing
        End With
    End Function

    ''' <summary>
    ''' The sender is the in-place editor, whose parent is the grid control. The focused row's ID
    ''' becomes the producer ID, staying 0 when nothing is focused.
    ''' </summary>
    Private Sub GeoBtn_Click(sender As Object, e As EventArgs)
        Dim idProduzent As Integer = 0
        Dim view As GridView = CType(CType(CType(sender, System.Windows.Forms.Control).Parent, GridControl).FocusedView, GridView)
        If view.FocusedRowHandle >= 0 AndAlso view.GetDataRow(view.FocusedRowHandle)("ID").ToString <> "" Then
            idProduzent = view.GetDataRow(view.FocusedRowHandle)("ID").ToString
        End If

        ShowGeoobject(idProduzent)
    End Sub

    ''' <summary>
    ''' Fields without an entry in producentRefColumns are ignored. Editing NAME by hand, for
    ''' example, sets ID_ADR to DBNull, so the row no longer points at an address the text may not
    ''' match.
    ''' </summary>
    Private Sub ClearProducentReferenceId(rowHandle As Integer, fieldName As String)
        Dim refCols As String() = Nothing

        If Not producentRefColumns.TryGetValue(fieldName, refCols) Then Return

        For Each refCol As String In refCols
            If Not IsDBNull(gvProduktProducent.GetRowCellValue(rowHandle, refCol)) Then
                gvProduktProducent.SetRowCellValue(rowHandle, refCol, DBNull.Value)
            End If
        Next
    End Sub

    ''' <summary>
    ''' pValues holds pairs of column name and value, and Nothing is written as DBNull. The old
    ''' references of the text column are cleared first, so switching from one reference type to
    ''' another leaves only the new ID. The Finally block resets the flag even if a write fails.
    ''' </summary>
    Private Sub SetProducentFromHelp(textFieldName As String, pValues(,) As Object)
        With gvProduktProducent
            .CloseEditor()
            isHelpSelecting = True
            Try
                Dim rowHandle = .FocusedRowHandle
                ClearProducentReferenceId(rowHandle, textFieldName)

                For i As Integer = 0 To pValues.GetLength(0) - 1
                    .SetRowCellValue(rowHandle, pValues(i, 0), If(pValues(i, 1), DBNull.Value))
                Next

            Finally
                isHelpSelecting = False
            End Try
        End With
    End Sub

    ''' <summary>
    ''' For each description reference column holding a positive ID that is new (Added row) or
    ''' differs from the loaded value (Modified row), geo objects are copied from that referenced
    ''' item to the producer. Unchanged rows copy nothing. RowState is still meaningful here because
    ''' the reload that accepts changes happens after the save loop.
    ''' </summary>
    Private Sub CopyGeoFromReference(drProducent As DataRow, IdProducent As Integer)
        If IdProducent <= 0 Then Return
        For Each refField As String In producentRefColumns("BESCHREIBUNG")
            Dim refValue = drProducent.Item(refField, DataRowVersion.Current)
            If IsDBNull(refValue) Then Continue For

            Dim fieldChanged As Boolean
            Select Case drProducent.RowState
                Case DataRowState.Added
                    fieldChanged = True
                Case DataRowState.Modified
                    fieldChanged = Not refValue.Equals(drProducent.Item(refField, DataRowVersion.Original))
                Case Else
                    fieldChanged = False
            End Select

            If Not fieldChanged Then Continue For

            Dim IdSrc = CInt(refValue)
            If IdSrc <= 0 Then Continue For
            C_EUDR.geoCopyFromReferenceId(IdProducent, IdSrc, refField)
        Next
    End Sub


    ''' <summary>
    ''' A manual edit of a producer cell drops the reference IDs tied to that column. Writes made by
    ''' the help dialogs are excluded through isHelpSelecting.
    ''' </summary>
    Private Sub gvProduktProducent_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvProduktProducent.CellValueChanged
        If isHelpSelecting Then Return
        If e.Column Is Nothing Then Return

        Me.ClearProducentReferenceId(e.RowHandle, e.Column.FieldName)
    End Sub


    ''' <summary>
    ''' Lets the user pick a reference type from five fixed rows built as a UNION ALL query, with
    ''' quotes in the captions doubled so they stay valid SQL literals. The type-specific dialog
    ''' then picks the item, and its ID and a description of the form "caption: name" are written to
    ''' the producer row. Returns True only when something was written.
    ''' </summary>
    Private Function ShowHelpBeschreibung() As Boolean
        Dim bolHelp As Boolean = False
        Dim sql As String = Join(New List(Of String) From {
                                 $"SELECT 'OBRINO' ID , '{Replace(colString.Item("341"), "'", "''")}' as Name",
                                 $"SELECT 'WO' ID , '{Replace(colString.Item("339"), "'", "''")}' as Name",
                                 $"SELECT 'GEM' ID , '{Replace(colString.Item("328"), "'", "''")}' as Name",
                                 $"SELECT 'LAGERPLATZ' ID , '{Replace(colString.Item("2142"), "'", "''")}' as Name",
                                 $"SELECT 'AUFTRAG' ID , '{Replace(colString.Item("1737"), "'", "''")}' as Name"
        }.ToArray, " UNION ALL ")


        ' The generic grid help writes the chosen type key into this variable.
        Dim idOperationObjektTyp As String = 0
        If C_Position.GridHelp(Me.ParentForm, "Beschreibung Objekte$", idOperationObjektTyp, sql) Then
            ' Builds "caption: name" and cuts it to the 150-character column width. A 4-character
            ' caption with a 200-character name gives 206 characters, of which the first 150 are
            ' kept.
            Dim formatter = Function(_caption As String, _value As String)
                                Dim str As String = $"{_caption}: {_value}"

                                If str.Length <= 150 Then
                                    Return str
                                End If

                                Return str.Substring(0, 150)
                            End Function
            ' The leading "0" turns a missing address into 0 and keeps a present one numeric, so
            ' Nothing gives 0 and "57" gives 57. The result narrows some of the dialogs to that
            ' address.
            Dim idAdr As Integer = "0" & gvProduktProducent.GetFocusedRowCellValue("ID_ADR")?.ToString()


            Select Case idOperationObjektTyp
                Case "OBRINO"
                    Dim result = showHelpBeschreibungOBRINO(idAdr)
                    ' An empty ID means the dialog was cancelled or found nothing, and the row is
                    ' left unchanged. The other branches follow the same rule.
                    If result.Item1 = "" Then Exit Select

                    SetProducentFromHelp("BESCHREIBUNG", {{"ID_OBRINO_KOPF", result.Item1}, {"BESCHREIBUNG", formatter(colString.Item("341"), result.Item2)}})
                    bolHelp = True
                Case "WO"
                    Dim result = showHelpBeschreibungQuasator(idAdr)
                    If result.Item1 = "" Then Exit Select

                    SetProducentFromHelp("BESCHREIBUNG", {{"ID_T_QUASATOR", result.Item1}, {"BESCHREIBUNG", formatter(colString.Item("339"), result.Item2)}})
                    bolHelp = True
                Case "GEM"
                    Dim result = showHelpBeschreibungGemarkung(idAdr)
                    If result.Item1 = "" Then Exit Select

                    SetProducentFromHelp("BESCHREIBUNG", {{"ID_T_GEMARKUNG", result.Item1}, {"BESCHREIBUNG", formatter(colString.Item("328"), result.Item2)}})
                    bolHelp = True
                Case "LAGERPLATZ"
                    Dim result = showHelpBeschreibungLager(idAdr)
                    If result.Item1 = "" Then Exit Select

                    SetProducentFromHelp("BESCHREIBUNG", {{"ID_ADR_LAGERPLATZ", result.Item1}, {"BESCHREIBUNG", formatter(colString.Item("2142"), result.Item2)}})
                    bolHelp = True
                Case "AUFTRAG"
                    Dim result = showHelpBeschreibungAuftrag(idAdr)
                    If result.Item1 = "" Then Exit Select

                    SetProducentFromHelp("BESCHREIBUNG", {{"ID_AUFTRAG_KOPF", result.Item1}, {"BESCHREIBUNG", formatter(colString.Item("1737"), result.Item2)}})
                    bolHelp = True
            End Select
        End If

        Return bolHelp
    End Function

    ''' <summary>
    ''' Returns the chosen location's ID and its place name, falling back to its short code. It
    ''' returns two empty strings when the dialog is cancelled or the ID no longer exists.
    ''' </summary>
    Private Function showHelpBeschreibungQuasator(idAdr As Integer) As (newIdAdr As String, newName As String)
        Dim newIdAdr As String = ""
        Dim newName As String = ""

        Dim IdItem As String = ""

        Using frmHelp As New F_A_T_QUASATOR()
            If frmHelp.RunHelp(IdItem, idAdr, "0" & uchAclOrg.ValueID) Then
                If IdItem <> "" Then
                    Dim sql As String = "SELECT ISNULL(T_QUASATOR.ORTSNAME,T_QUASATOR.WO_KURZ) BESCHREIBUNG FROM T_QUASATOR WHERE ID=@ID"
                    Using dt As DataTable = C_Data.Table(sql, C_Data.ParBindInt32("@ID", "0" & IdItem))
                        If dt.Rows.Count > 0 Then
                            newIdAdr = IdItem
                            newName = dt.Rows(0).Item("BESCHREIBUNG").ToString
                        End If
                    End Using
                End If
            End If
        End Using

        Return (newIdAdr, newName)
    End Function

    ''' <summary>
    ''' Same pattern for the district picker, with its place name falling back to its short code.
    ''' </summary>
    Private Function showHelpBeschreibungGemarkung(idAdr As Integer) As (newIdAdr As String, newName As String)
        Dim newIdAdr As String = ""
        Dim newName As String = ""

        Dim IdItem As String = ""

        Using frmHelp As New F_A_T_GEMARKUNG()
            If frmHelp.RunHelp(IdItem, idAdr, "HAB", "0" & uchAclOrg.ValueID) Then
                If IdItem <> "" Then
                    Dim sql As String = "SELECT ISNULL(T_GEMARKUNG.ORTSNAME,T_GEMARKUNG.GEM_KURZ ) BESCHREIBUNG FROM T_GEMARKUNG WHERE ID=@ID"
                    Using dt As DataTable = C_Data.Table(sql, C_Data.ParBindInt32("@ID", "0" & IdItem))
                        If dt.Rows.Count > 0 Then
                            newIdAdr = IdItem
                            newName = dt.Rows(0).Item("BESCHREIBUNG").ToString
                        End If
                    End Using
                End If
            End If
        End Using

        Return (newIdAdr, newName)
    End Function

    ''' <summary>
    ''' Lists storage places of the producer's address when one is set and all storage places
    ''' otherwise, binding the address as a parameter only in the first case. Returns the chosen ID
    ''' and storage name.
    ''' </summary>
    Private Function showHelpBeschreibungLager(idAdr As Integer) As (newIdAdr As String, newName As String)
        Dim newIdAdr As String = ""
        Dim newName As String = ""

        Using frmHelp As New F_GridHelp(False)
            Dim sql As String = $"SELECT ADR_LAGERPLATZ.ID,ADR_LAGERPLATZ.LAGERNAME  
        ,ADR_LAGERPLATZ.ORT, ADR_LAGERPLATZ.PLZ
        FROM ADR_LAGERPLATZ {If(idAdr > 0, "WHERE ADR_LAGERPLATZ.ID_ADR=@ID_ADR", "")}"

            Dim dt As DataTable

            If idAdr <= 0 Then
                dt = C_Data.Table(sql)
            Else
                dt = C_Data.Table(sql, C_Data.ParBindInt32("@ID_ADR", idAdr))
            End If

            For i As Integer = 0 To dt.Columns.Count - 1
                Dim col = dt.Columns(i).ColumnName
                Select Case col
                    Case "LAGERNAME"
                        dt.Columns(i).Caption = colString.Item("2143")
                    Case "ORT"
                        dt.Columns(i).Caption = colString.Item("2151")
                    Case "PLZ"
                        dt.Columns(i).Caption = colString.Item("2145")
                End Select
            Next
            If frmHelp.Run(dt, "EUDR_ADR_LAGERPLATZ") Then
                Dim dr = getHelpSelectedRow(dt, frmHelp.SelectedIds)
                If dr IsNot Nothing Then
                    newIdAdr = dr("ID").ToString
                    newName = dr("LAGERNAME").ToString
                End If
            End If
        End Using

        Return (newIdAdr, newName)
    End Function

    ''' <summary>
    ''' Lists released items (DATUM_FREIGABE set) allowed for the selected ACL organisation, ordered
    ''' by name, and returns the chosen ID and name.
    ''' </summary>
    Private Function showHelpBeschreibungOBRINO(idAdr As Integer) As (newIdAdr As String, newName As String)
        Dim newIdAdr As String = ""
        Dim newName As String = ""

        Dim frmHelp As New F_GridHelp(False)
        Dim dt As DataTable
        dt = C_Data.Table(" SELECT OBRINO_KOPF.ID, OBRINO_KOPF.NAME , T_OBRINO_MASSNAHMEN.LANG  T_OBRINO_MASSNAHMEN_LANG ,  OBRINO_KOPF.BEMERKUNG " &
                          "FROM OBRINO_KOPF LEFT JOIN  T_OBRINO_MASSNAHMEN On T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN " &
                          "WHERE OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " & C_Selection.ACL("OBRINO_KOPF", "0" & uchAclOrg.ValueID) & " ORDER BY OBRINO_KOPF.NAME")

        For i As Integer = 0 To dt.Columns.Count - 1
            Dim col = dt.Columns(i).ColumnName
            Select Case col
                Case "NAME"
                    dt.Columns(i).Caption = colString.Item("4542")
                Case "T_OBRINO_MASSNAHMEN_LANG"
                    dt.Columns(i).Caption = colString.Item("3049")
                Case "BEMERKUNG"
                    dt.Columns(i).Caption = colString.Item("3064")
            End Select
        Next
        If frmHelp.Run(dt, "EUDR_ADR_OBRINO") Then
            Dim dr = getHelpSelectedRow(dt, frmHelp.SelectedIds)
            If dr IsNot Nothing Then
                newIdAdr = dr("ID").ToString
                newName = dr("NAME").ToString
            End If
        End If
        frmHelp.Dispose()

        Return (newIdAdr, newName)
    End Function
    ''' <summary>
    ''' Lists open orders (DATUM_ABSCHLIESEN not set) for the selected ACL organisation. The
    ''' returned name falls back to the order number when the order has no name.
    ''' </summary>
    Private Function showHelpBeschreibungAuftrag(idAdr As Integer) As (newIdAdr As String, newName As String)
        Dim newIdAdr As String = ""
        Dim newName As String = ""

        Dim frmHelp As New F_GridHelp(False)
        Dim dt As DataTable
        dt = C_Data.Table("SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME FROM AUFTRAG_KOPF WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " & C_Selection.ACL("AUFTRAG_KOPF", "0" & uchAclOrg.ValueID) & " ORDER BY AUFTRAG_KOPF.NUMMER")

        For i As Integer = 0 To dt.Columns.Count - 1
            Dim col = dt.Columns(i).ColumnName
            Select Case col
                Case "NUMMER"
                    dt.Columns(i).Caption = colString.Item("1556")
                Case "NAME"
                    dt.Columns(i).Caption = colString.Item("1557")
            End Select
        Next
        If frmHelp.Run(dt, "EUDR_ADR_AUFTRAG") Then
            Dim dr = getHelpSelectedRow(dt, frmHelp.SelectedIds)
            If dr IsNot Nothing Then
                newIdAdr = dr("ID").ToString
                newName = If(dr("NAME").ToString <> "", dr("NAME").ToString, dr("NUMMER").ToString)
            End If
        End If
        frmHelp.Dispose()

        Return (newIdAdr, newName)
    End Function

    ''' <summary>
    ''' Uses the first ID of the comma-separated selection. "17,23" gives 17, while Nothing or an
    ''' empty selection gives 0 and returns Nothing.
    ''' </summary>
    Private Function getHelpSelectedRow(dtHelp As DataTable, selectedIds As String) As DataRow
        Dim idSelected As Integer = "0" & Split(If(selectedIds, ""), ",")(0)
        If idSelected <= 0 Then Return Nothing

        Return dtHelp.AsEnumerable().FirstOrDefault(Function(r) CInt(r("ID")) = idSelected)
    End Function

    ''' <summary>
    ''' Opens the address search and writes the chosen address's ID, short name and nation into the
    ''' focused producer row. Returns True only when the address was found.
    ''' </summary>
    Private Function ShowHelpADR() As Boolean
        Dim bolHelp As Boolean = False

        Using Help As New F_Adresse_Suchen()
            Dim IdAdr As String = ""
            If Help.Run(IdAdr, "ADR_WALDB_HELP", "0" & uchAclOrg.ValueID) Then
                Dim sql As String = "select ADR.ID, ADR.KURZBEZEICHNUNG, ADR.ID_T_NATIONEN ,T_NATIONEN.KURZ_NATIO
                from ADR
                left JOIN T_NATIONEN ON T_NATIONEN.ID= ADR.ID_T_NATIONEN
                WHERE ADR.ID=@ID_ADR"
                Using dt As DataTable = C_Data.Table(sql, C_Data.ParBindInt32("@ID_ADR", "0" & IdAdr))
                    If dt.Rows.Count > 0 Then
                        bolHelp = True

                        SetProducentFromHelp("NAME",
                                             {{"ID_ADR", dt.Rows(0).Item("ID")},
                                             {"NAME", dt.Rows(0).Item("KURZBEZEICHNUNG")},
                                             {"ID_T_NATIONEN", dt.Rows(0).Item("ID_T_NATIONEN")}}
                                             )
                    End If
                End Using
            End If
        End Using

        Return bolHelp
    End Function

    ''' <summary>
    ''' A negative ID is an unsaved producer, so it only shows a notice. 0 does nothing. A stored
    ''' producer opens the map, after which its geo count is re-read and written into the grid row.
    ''' </summary>
    Private Sub ShowGeoobject(IdItem As Integer)
        If IdItem < 0 Then
            C_MssgBox.Meldung("IN-G1-30", ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If
        If IdItem > 0 Then
            Using F As New F_EUDRMap
                If F.Run(IdItem) Then
                    Me.bolChanged = True
                End If

            End Using

            'refresh GEO Anzahl
            Dim sql As String = "SELECT COUNT(ID) CNT FROM EUDR_PRODUKT_PRODUZENT_GEOOBJEKT WHERE ID_EUDR_PRODUZENT = @ID_PRODUZENT"
            Dim dt As DataTable = C_Data.Table(sql, C_Data.ParBindInt32("@ID_PRODUZENT", IdItem))
            Dim row = gvProduktProducent.LocateByValue("ID", IdItem)
            If dt.Rows.Count > 0 AndAlso row <> Integer.MinValue Then
                With gvProduktProducent.GetDataRow(row)
                    Dim state = .RowState
                    ' The count column comes from a computed query column, so it is made writable
                    ' before the new count is written.
                    Me.dtProducent.Columns("GEO_ANZAHL").ReadOnly = False
                    .Item("GEO_ANZAHL") = dt.Rows(0).Item("CNT")


                    ' If the row was Unchanged, accepting keeps it so, and the save does not treat
                    ' the count refresh as a user edit to write back.
                    If state = DataRowState.Unchanged Then
                        .AcceptChanges()
                    End If


                End With
            End If

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Opens the map only when the mouse is released over the button of a GEO_ANZAHL cell. Clicks
    ''' elsewhere in the grid pass through.
    ''' </summary>
    Private Sub gvProduktProducent_MouseUp(sender As Object, e As MouseEventArgs) Handles gvProduktProducent.MouseUp
        '--- hook cell click
        Dim _gv As GridView = DirectCast(sender, GridView)
        Dim _gvi As GridViewInfo = TryCast(_gv.GetViewInfo(), GridViewInfo)
        Dim hitInfo As GridHitInfo = _gv.CalcHitInfo(e.Location)
        Dim cellInfo As GridCellInfo = _gvi.GetGridCellInfo(hitInfo)

        If cellInfo Is Nothing OrElse cellInfo.Column Is Nothing OrElse
            cellInfo.Column.View Is Nothing OrElse cellInfo.Column.FieldName <> "GEO_ANZAHL" Then
            Exit Sub
        End If

        ' ButtonInfoByPoint expects coordinates relative to the cell, so the mouse point is
        ' shifted first.
        Dim p As Point = GetCellPoint(cellInfo, e.Location)
        If TryCast(cellInfo.ViewInfo, ButtonEditViewInfo).ButtonInfoByPoint(p) Is Nothing Then Exit Sub

        Dim idProduzent As Integer = 0
        Dim idx = _gv.FocusedRowHandle
        If idx >= 0 AndAlso _gv.GetDataRow(_gv.FocusedRowHandle)("ID").ToString <> "" Then
            idProduzent = _gv.GetDataRow(_gv.FocusedRowHandle)("ID").ToString
        End If

        ShowGeoobject(idProduzent)
    End Sub

    ''' <summary>
    ''' Shifts the point by the cell's value rectangle. A click at (210,48) in a cell starting at
    ''' (200,40) becomes (10,8).
    ''' </summary>
    Protected Function GetCellPoint(cellInfo As Object, point As Point) As Point
        Dim info = TryCast(cellInfo, GridCellInfo)
        If info IsNot Nothing Then point.Offset(-info.CellValueRect.X, -info.CellValueRect.Y)
        Return point
    End Function

    ''' <summary>
    ''' Changing the operator narrows the allowed activities, so the current activity is rechecked
    ''' and, if it was cleared, replaced by the default.
    ''' </summary>
    Private Sub uchOperator_ValueChanged() Handles uchOperator.ValueChanged
        uchAktivitat.ValueCheck()
        If uchAktivitat.Value = "" Then uchAktivitat.ValueFillDefaultOne()
    End Sub

    ''' <summary>
    ''' Offers only the activities linked to the selected operator type. The leading "0" turns an
    ''' empty operator ID into 0.
    ''' </summary>
    Private Sub uchAktivitat_ValueDataSource() Handles uchAktivitat.ValueDataSource
        Dim Sql = "SELECT T_ACTIVITY_TYPE.ID,T_ACTIVITY_TYPE.KURZ,T_ACTIVITY_TYPE.LANG , ISNULL(T_ACTIVITY_TYPE.STANDART,0) _STANDART " &
                  " FROM T_ACTIVITY_TYPE " &
                  " INNER JOIN TSP_OPERATOR_ACTIVITY TSP ON TSP.ID_T_ACTIVITY_TYPE = T_ACTIVITY_TYPE.ID " &
                  "AND TSP.ID_T_OPERATOR_TYPE = 0" & uchOperator.ValueID &
                  " WHERE T_ACTIVITY_TYPE.UNZULASSIG=0 ORDER BY T_ACTIVITY_TYPE.LDNR"
        C_Comm.uchSQL(uchAktivitat, Sql)
    End Sub
End Class
