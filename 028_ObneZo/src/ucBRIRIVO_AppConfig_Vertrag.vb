' Lets a user configure each field whose T_JALVEVIA_FELDER.TYP contains the Jalvevia value:
' whether it is shown in the detail and overview layouts, its caption, data type, flags, default
' value and SQL. The configuration is turned into SQL SELECT fragments for saving. Run stores up
' to ten companion field-list controls (detail/overview pairs for the base, MENGE, PREIS, EUDR and
' CERT groups), and RefreshGrid loads them and the main grid for one header id. Ticking IS_DETAIL
' or IS_OVERVIEW routes the row to one companion grid and raises OnFieldSelectionChanged.
' GetSqlData reads row numbers back from the same companions, so Run must come first.
Imports MidetorLocCore.C_Loc
Imports DorlaVex.C_Data
Imports JalviVia.C_GridDX
Imports CalbeTra.C_ModuleMain
Imports LanviVo.C_MssgBox
Public Class ucBRIRIVO_AppConfig_Vertrag

    ''' <summary>
    ''' Signature of the selection event. pIsAdded is True when a field was ticked. Both places that
    ''' raise it pass the Jalvevia value as module name, the row's FIELD_TAG as source, then
    ''' JALVEVIA_FIELD and BEZEICHNUNG.
    ''' </summary>
    Public Delegate Sub FieldSelectionChanged(pIsAdded As Boolean, pModulName As String, pModulQuelle As String, pField As String, pCaption As String)
    Public Event OnFieldSelectionChanged As FieldSelectionChanged

    ''' <summary>
    ''' Backing store for Id_Kopf. Setting it does not reload the grid; RefreshGrid takes its header
    ''' id as a parameter instead.
    ''' </summary>
    Private _IdKopf As Integer

    ''' <summary>
    ''' Hidden from designer serialization, so a value set at design time is not written into the
    ''' form's generated code.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf As Integer
        Set(value As Integer)
            _IdKopf = value
        End Set
        Get
            Return _IdKopf
        End Get
    End Property

    ''' <summary>
    ''' Type prefix for this control. It names the view and grid, filters TYP with LIKE, builds the
    ''' exact group TYP values such as VERTRAG_MENGE, and is handed to every companion control and
    ''' raised as module name.
    ''' </summary>
    Private _jalvevia As String = "VERTRAG"
    Private ReadOnly Property Jalvevia As String
        Get
            Return _jalvevia
        End Get
    End Property

    Private _gridType As String = "VERTRAG"
    Private ReadOnly Property GridType As String
        Get
            Return _gridType
        End Get
    End Property

    ''' <summary>
    ''' Caption collection keyed by numeric id strings, filled only in RunConfig. RefreshGrid, the
    ''' column setup, validation and the input box prompt read it, so none of them work before Run
    ''' has been called.
    ''' </summary>
    Dim ColString As Collection = Nothing
    ''' <summary>
    ''' Companion field-list controls stored by RunConfig. The EUDR and CERT pairs are optional:
    ''' they are configured, refreshed, enabled and routed to only when both controls of the pair
    ''' are present.
    ''' </summary>
    Private ucFieldDetail As ucBRIRIVO_AppConfigFields
    Private ucFieldOverview As ucBRIRIVO_AppConfigFields
    Private ucFieldMengeDetail As ucBRIRIVO_AppConfigFields
    Private ucFieldMengeOverview As ucBRIRIVO_AppConfigFields
    Private ucFieldPreisDetail As ucBRIRIVO_AppConfigFields
    Private ucFieldPreisOverview As ucBRIRIVO_AppConfigFields
    Private ucFieldEudrDetail As ucBRIRIVO_AppConfigFields
    Private ucFieldEudrOverview As ucBRIRIVO_AppConfigFields
    Private ucFieldCertDetail As ucBRIRIVO_AppConfigFields
    Private ucFieldCertOverview As ucBRIRIVO_AppConfigFields

    ''' <summary>
    ''' True only when both EUDR controls were supplied. A single one counts as absent, and EUDR
    ''' rows then fall through to the base grids in CellValueChanged, GetSQLRownumber and
    ''' GetSQLLinebreak.
    ''' </summary>
    Private ReadOnly Property ExistEudr As Boolean
        Get
            If ucFieldEudrDetail IsNot Nothing AndAlso ucFieldEudrOverview IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same rule as ExistEudr for the CERT pair. With only one CERT control, CERT rows are handled
    ''' by the base detail and overview grids.
    ''' </summary>
    Private ReadOnly Property ExistCert As Boolean
        Get
            If ucFieldCertDetail IsNot Nothing AndAlso ucFieldCertOverview IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Public entry point that forwards its ten controls unchanged to RunConfig. Passing Nothing
    ''' for either control of the EUDR or CERT pair leaves that group out everywhere.
    ''' </summary>
    Public Sub Run(
                   _ucFieldDetail As ucBRIRIVO_AppConfigFields,
                   _ucFieldOverview As ucBRIRIVO_AppConfigFields,
                   _ucFieldMenge As ucBRIRIVO_AppConfigFields,
                   _ucFieldMengeOverview As ucBRIRIVO_AppConfigFields,
                   _ucFieldPreis As ucBRIRIVO_AppConfigFields,
                   _ucFieldPreisOverview As ucBRIRIVO_AppConfigFields,
                   _ucFieldEudrDetail As ucBRIRIVO_AppConfigFields,
                   _ucFieldEudrOverview As ucBRIRIVO_AppConfigFields,
                   _ucFieldCertDetail As ucBRIRIVO_AppConfigFields,
                   _ucFieldCertOverview As ucBRIRIVO_AppConfigFields
)
        RunConfig(_ucFieldDetail, _ucFieldOverview, _ucFieldMenge, _ucFieldMengeOverview, _ucFieldPreis, _ucFieldPreisOverview, _ucFieldEudrDetail, _ucFieldEudrOverview, _ucFieldCertDetail, _ucFieldCertOverview)
    End Sub

    ''' <summary>
    ''' Order matters here. Captions are loaded first, then the companions are stored and
    ''' configured, then RefreshGrid(0) runs them, and only afterwards are focus handlers attached.
    ''' RefreshGrid reads ColString and calls Run on each stored control, so it cannot move before
    ''' the assignments.
    ''' </summary>
    Private Sub RunConfig(
                          _ucFieldDetail As ucBRIRIVO_AppConfigFields,
                          _ucFieldOverview As ucBRIRIVO_AppConfigFields,
                          _ucFieldMenge As ucBRIRIVO_AppConfigFields,
                          _ucFieldMengeOverview As ucBRIRIVO_AppConfigFields,
                          _ucFielPreis As ucBRIRIVO_AppConfigFields,
                          _ucFieldPreisOverview As ucBRIRIVO_AppConfigFields,
                          _ucFielEudrDetail As ucBRIRIVO_AppConfigFields,
                          _ucFielEudrOverview As ucBRIRIVO_AppConfigFields,
                          _ucFielCertDetail As ucBRIRIVO_AppConfigFields,
                          _ucFielCertOverview As ucBRIRIVO_AppConfigFields
    )
        ' The names become, for example, VERTRAG_gvJALVEVIA and VERTRAG_gcJALVEVIA, derived from
        ' the type prefix rather than fixed.
        gvJALVEVIA.Name = Jalvevia & "_gvJALVEVIA"
        gcJALVEVIA.Name = Jalvevia & "_gcJALVEVIA"

        ' Loads all captions in one call. The ids listed here cover every key read with ColString
        ' later in this file. A key read from a VB Collection that was not loaded raises an
        ' exception, so a new caption id must be added to this list.
        ColString = MidetorLocCore.C_Loc.LoadColString(1, "11,511,745,2545,2698,1761,1275,2740,2741,2742,2743,2744,2745,2746,2747,2748,2805,3301,3302,3303,4135,1276,4281,2697,5128,5129,5130,5265,2196", "")
        Dim strGridCaption As String = ColString("5128")

        ' The SQL editor uses the same caption id as the SQL grid column set up in RefreshGrid.
        ucrSQL.ValueCaption = ColString("2746")

        ucFieldDetail = _ucFieldDetail
        ucFieldOverview = _ucFieldOverview
        ucFieldMengeDetail = _ucFieldMenge
        ucFieldMengeOverview = _ucFieldMengeOverview
        ucFieldPreisDetail = _ucFielPreis
        ucFieldPreisOverview = _ucFieldPreisOverview
        ucFieldEudrDetail = _ucFielEudrDetail
        ucFieldEudrOverview = _ucFielEudrOverview
        ucFieldCertDetail = _ucFielCertDetail
        ucFieldCertOverview = _ucFielCertOverview


        ' Each companion gets the type prefix, a FieldType string naming its group and layout, and
        ' a grid caption. Overview captions are the group caption plus a space and the 2805
        ' caption, so detail and overview grids of one group share a stem.
        ucFieldDetail.Jalvevia = Jalvevia
        ucFieldDetail.FieldType = "DETAIL"
        ucFieldDetail.GridCaption = strGridCaption


        ucFieldOverview.Jalvevia = Jalvevia
        ucFieldOverview.FieldType = "OVERVIEW"
        ucFieldOverview.GridCaption = strGridCaption & " " & ColString("2805")

        ucFieldMengeDetail.Jalvevia = Jalvevia
        ucFieldMengeDetail.FieldType = "MENGE"
        ucFieldMengeDetail.GridCaption = ColString("5129")

        ucFieldMengeOverview.Jalvevia = Jalvevia
        ucFieldMengeOverview.FieldType = "MENGE_OVERVIEW"
        ucFieldMengeOverview.GridCaption = ColString("5129") & " " & ColString("2805")


        ucFieldPreisDetail.Jalvevia = Jalvevia
        ucFieldPreisDetail.FieldType = "PREIS"
        ucFieldPreisDetail.GridCaption = ColString("5130")

        ucFieldPreisOverview.Jalvevia = Jalvevia
        ucFieldPreisOverview.FieldType = "PREIS_OVERVIEW"
        ucFieldPreisOverview.GridCaption = ColString("5130") & " " & ColString("2805")

        ' The EUDR and CERT pairs are configured only when both of their controls exist, matching
        ' the guards in RefreshGrid, EnableButtons and the routing code.
        If ExistEudr Then
            ucFieldEudrDetail.Jalvevia = Jalvevia
            ucFieldEudrDetail.FieldType = "EUDR"
            ucFieldEudrDetail.GridCaption = ColString("5265")

            ucFieldEudrOverview.Jalvevia = Jalvevia
            ucFieldEudrOverview.FieldType = "EUDR_OVERVIEW"
            ucFieldEudrOverview.GridCaption = ColString("5265") & " " & ColString("2805")
        End If


        If ExistCert Then
            ucFieldCertDetail.Jalvevia = Jalvevia
            ucFieldCertDetail.FieldType = "CERT"
            ucFieldCertDetail.GridCaption = ColString("2196")

            ucFieldCertOverview.Jalvevia = Jalvevia
            ucFieldCertOverview.FieldType = "CERT_OVERVIEW"
            ucFieldCertOverview.GridCaption = ColString("2196") & " " & ColString("2805")
        End If

        ' First load uses header id 0. It must follow the assignments above because RefreshGrid
        ' calls Run on each companion and reads ColString.
        RefreshGrid(0)

        ' Focus sync is wired only for the base and MENGE grids. Focusing a row in the PREIS, EUDR
        ' or CERT grids does not move the main grid. Nothing entries are skipped by the check
        ' below.
        Dim lstFieldGrids As New List(Of ucBRIRIVO_AppConfigFields) From {ucFieldDetail, ucFieldOverview, ucFieldMengeDetail, ucFieldMengeOverview}
        For i = 0 To lstFieldGrids.Count - 1
            If lstFieldGrids(i) IsNot Nothing Then
                AddHandler lstFieldGrids(i).gvField.FocusedRowChanged,
                    Sub(s As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
                        Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = CType(s, DevExpress.XtraGrid.Views.Grid.GridView)
                        Dim fieldId As Integer
                        Dim rowHandle As Integer = 0
                        ' A field grid whose view Tag is True does not move the focus in gvJALVEVIA.
                        ' Otherwise focusing a field selects the same id here, expands it and
                        ' scrolls it into view.
                        If Not (gv.Tag IsNot Nothing AndAlso gv.Tag = True) Then
                            If e.FocusedRowHandle >= 0 Then
                                ' The "0" prefix keeps CInt from failing on an empty id. A DBNull
                                ' value gives "" and becomes "0" → 0, while "17" becomes "017" →
                                ' 17.
                                fieldId = CInt("0" & gv.GetDataRow(e.FocusedRowHandle)("ID_T_JALVEVIA_FELDER").ToString)
                                ' Searches the ID column's display text, starting at row handle 0.
                                ' An id not shown in the main grid yields InvalidRowHandle, and
                                ' the focus stays where it is; a row that is already focused is
                                ' not re-expanded.
                                rowHandle = gvJALVEVIA.LocateByDisplayText(rowHandle, gvJALVEVIA.Columns("ID"), CStr(fieldId))
                                If rowHandle <> DevExpress.XtraGrid.GridControl.InvalidRowHandle AndAlso gvJALVEVIA.FocusedRowHandle <> rowHandle Then
                                    gvJALVEVIA.FocusedRowHandle = rowHandle
                                    gvJALVEVIA.MakeRowVisible(rowHandle)
                                    gvJALVEVIA.SetRowExpanded(rowHandle, True)
                                End If
                            End If
                        End If
                    End Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hides every column, then gives the chosen ones a visible position again, because setting
    ''' VisibleIndex to a non-negative value shows a column. DEFAULT_VALUE gets the largest index,
    ''' 19, so it lands after SQL. No index 2 is assigned.
    ''' </summary>
    Public Sub SetColumnOrder()

        With gvJALVEVIA
            For i = 0 To .Columns.Count - 1
                .Columns(i).Visible = False
            Next
        End With

        gvJALVEVIA.Columns("IS_DETAIL").VisibleIndex = 0
        gvJALVEVIA.Columns("IS_OVERVIEW").VisibleIndex = 1

        gvJALVEVIA.Columns("JALVEVIA_FIELD").VisibleIndex = 3
        gvJALVEVIA.Columns("DATATYPE").VisibleIndex = 4
        gvJALVEVIA.Columns("BEZEICHNUNG").VisibleIndex = 5
        gvJALVEVIA.Columns("READONLY").VisibleIndex = 6
        gvJALVEVIA.Columns("MANDATORY_STATUS").VisibleIndex = 7

        gvJALVEVIA.Columns("BARCODE").VisibleIndex = 8
        gvJALVEVIA.Columns("USER_EDIT").VisibleIndex = 9

        gvJALVEVIA.Columns("DEFAULT_VALUE").VisibleIndex = 19

        gvJALVEVIA.Columns("SQL_VALUE").VisibleIndex = 10
        gvJALVEVIA.Columns("VALUE_DISPLAY").VisibleIndex = 11
        gvJALVEVIA.Columns("SQL").VisibleIndex = 12
    End Sub
    ''' <summary>
    ''' Reloads the companion controls and then the main grid for KopfId. The same id feeds each
    ''' companion's Run and the JALVEVIA_APP_KONFIG join below. The group caption is re-read from
    ''' ColString because the query embeds it.
    ''' </summary>
    Public Sub RefreshGrid(KopfId As Integer)
        If ucFieldDetail IsNot Nothing Then
            ucFieldDetail.Run(KopfId)
        End If
        ucFieldOverview.Run(KopfId)
        ucFieldMengeDetail.Run(KopfId)
        ucFieldMengeOverview.Run(KopfId)
        ucFieldPreisDetail.Run(KopfId)
        ucFieldPreisOverview.Run(KopfId)
        If ExistEudr Then
            ucFieldEudrDetail.Run(KopfId)
            ucFieldEudrOverview.Run(KopfId)
        End If
        If ExistCert Then
            ucFieldCertDetail.Run(KopfId)
            ucFieldCertOverview.Run(KopfId)
        End If

        Dim strGridCaption As String = ColString("5128")
        Dim strTYP As String
        ' LIKE with wildcards on both sides matches every TYP containing the prefix, for example
        ' VERTRAG, VERTRAG_MENGE or VERTRAG_ADR. A matching TYP not named in the CASE lists lands
        ' in FIELD_SORT 99.
        strTYP = String.Format("( T_JALVEVIA_FELDER.TYP like '%{0}%') ", Jalvevia)
        ' The IS_ flags mark exact group TYPs. FIELD_TAG appends the address type id to ADR rows,
        ' e.g. VERTRAG_ADR + 3 → VERTRAG_ADR3. FIELD_GR holds group captions, quoted with doubled
        ' apostrophes. FIELD_SORT orders groups base 0, MENGE 1, PREIS 2, address type A.ID+1 (ID
        ' 4 → 5), EUDR 97, CERT 98, else 99. The config join takes only non-filter rows of this
        ' header: "= 0" & KopfId gives "= 05" for 5, which SQL reads as 5. Missing config defaults
        ' READONLY to 1 and BARCODE and USER_EDIT to 0.
        gcJALVEVIA.DataSource = Table(String.Format("SELECT T_JALVEVIA_FELDER.ID,T_JALVEVIA_FELDER.TYP, " &
                             "CASE WHEN T_JALVEVIA_FELDER.TYP = '{0}_MENGE' THEN 1 ELSE 0 END IS_MENGE  , " &
                             "CASE WHEN T_JALVEVIA_FELDER.TYP = '{0}_PREIS' THEN 1 ELSE 0 END IS_PREIS  , " &
                             "CASE WHEN T_JALVEVIA_FELDER.TYP = '{0}_EUDR' THEN 1 ELSE 0 END IS_EUDR  , " &
                             "CASE WHEN T_JALVEVIA_FELDER.TYP = '{0}_CERT' THEN 1 ELSE 0 END IS_CERT  , " &
                             "FIELD_TAG = CASE WHEN  T_JALVEVIA_FELDER.TYP ='{0}_ADR' and  A.ID IS NOT NULL then T_JALVEVIA_FELDER.TYP +  convert(varchar(5),A.ID) else T_JALVEVIA_FELDER.TYP end,  " &
                             "FIELD_GR = CASE WHEN T_JALVEVIA_FELDER.TYP ='{0}' then '" & Replace(strGridCaption, "'", "''") & "' " &
                             vbTab & "when T_JALVEVIA_FELDER.TYP ='{0}_MENGE' then '" & Replace(CStr(ColString("5129")), "'", "''") & "'" &
                             vbTab & "when T_JALVEVIA_FELDER.TYP ='{0}_PREIS'" & vbTab & "then '" & Replace(CStr(ColString("5130")), "'", "''") & "'" &
                             vbTab & "when T_JALVEVIA_FELDER.TYP ='{0}_ADR' and  A.ID IS NOT NULL then A.LANG " &
                             vbTab & "when T_JALVEVIA_FELDER.TYP ='{0}_EUDR'" & vbTab & "then '" & Replace(CStr(ColString("5265")), "'", "''") & "'" &
                             vbTab & "when T_JALVEVIA_FELDER.TYP ='{0}_CERT'" & vbTab & "then '" & Replace(CStr(ColString("2196")), "'", "''") & "'" & vbTab & "else 'TODO' end, " &
                             " FIELD_SORT = CASE WHEN T_JALVEVIA_FELDER.TYP ='{0}' then 0 " &
                             " when T_JALVEVIA_FELDER.TYP ='{0}_MENGE' then 1 " &
                             " when T_JALVEVIA_FELDER.TYP ='{0}_PREIS' then 2 " &
                             " when T_JALVEVIA_FELDER.TYP ='{0}_ADR' and  A.ID IS NOT NULL then A.ID + 1" & vbTab &
                             " when T_JALVEVIA_FELDER.TYP ='{0}_EUDR'  then 97 " &
                             " when T_JALVEVIA_FELDER.TYP ='{0}_CERT'" & vbTab & " then 98 " &
                             " else    99 end,  " &
                             " CAST( CASE WHEN JALVEVIA_APP_KONFIG.ROWNUMBER_DETAIL IS NOT NULL THEN 1 ELSE 0 END  AS BIT) AS IS_DETAIL, " &
                             " CAST( CASE WHEN JALVEVIA_APP_KONFIG.ROWNUMBER_OVERVIEW IS NOT NULL THEN 1 ELSE 0 END  AS BIT) AS IS_OVERVIEW , " &
                             " CAST( CASE WHEN JALVEVIA_APP_KONFIG.ROWNUMBER_MAP_TOOLTIP IS NOT NULL THEN 1 ELSE 0 END  AS BIT) AS IS_MAP_TOOLTIP , " &
                             " T_JALVEVIA_FELDER.FELD_NAME AS JALVEVIA_FIELD, " &
                             " ISNULL(JALVEVIA_APP_KONFIG.DATATYPE , T_JALVEVIA_FELDER.DATATYPE ) DATATYPE , " &
                             " ISNULL(JALVEVIA_APP_KONFIG.BEZEICHNUNG , ISNULL(T_JALVEVIA_FELDER.LANG, T_JALVEVIA_FELDER.FELD_NAME) ) BEZEICHNUNG , " &
                             " ISNULL(JALVEVIA_APP_KONFIG.READONLY,1)  READONLY, " &
                             " JALVEVIA_APP_KONFIG.MANDATORY_STATUS , " &
                             " ISNULL(JALVEVIA_APP_KONFIG.BARCODE,0)  BARCODE, " &
                             " ISNULL(JALVEVIA_APP_KONFIG.USER_EDIT,0)  USER_EDIT, " &
                             " JALVEVIA_APP_KONFIG.DEFAULT_VALUE, " &
                             " JALVEVIA_APP_KONFIG.SQL_VALUE,JALVEVIA_APP_KONFIG.VALUE_DISPLAY,  JALVEVIA_APP_KONFIG.SQL, " &
                             " JALVEVIA_APP_KONFIG.ROWNUMBER_DETAIL,  JALVEVIA_APP_KONFIG.ROWNUMBER_OVERVIEW,  JALVEVIA_APP_KONFIG.ROWNUMBER_MAP_TOOLTIP, " &
                             " JALVEVIA_APP_KONFIG.ZEILENUMBRUCH_DETAIL, JALVEVIA_APP_KONFIG.ZEILENUMBRUCH_OVERVIEW,  JALVEVIA_APP_KONFIG.ZEILENUMBRUCH_MAP_TOOLTIP " &
                             " FROM T_JALVEVIA_FELDER " &
                             " LEFT JOIN T_JALVEVIA_ADRESS_TYP A ON A.ID = T_JALVEVIA_FELDER.ID_T_JALVEVIA_ADRESS_TYP " &
                             " LEFT JOIN JALVEVIA_APP_KONFIG ON ISNULL(JALVEVIA_APP_KONFIG.IST_FILTER,0) = 0 AND JALVEVIA_APP_KONFIG.ID_T_JALVEVIA_FELDER =T_JALVEVIA_FELDER.ID AND  JALVEVIA_APP_KONFIG.ID_JALVEVIA_APP_KONFIG_KOPF = 0" & KopfId &
                             " WHERE " & strTYP & " " &
                             " ORDER BY  " &
                             " FIELD_SORT ,T_JALVEVIA_FELDER.ID ", Jalvevia
                ))

        ' ForceInitialize creates the view's columns from the new DataSource at once, so the loop
        ' below can find them by FieldName.
        gcJALVEVIA.ForceInitialize()

        ' With the focused-cell highlight off, the focused row is drawn as a whole rather than one
        ' cell standing out.
        gvJALVEVIA.OptionsSelection.EnableAppearanceFocusedCell = False
        Dim strCol As String
        With gvJALVEVIA
            For i = 0 To .Columns.Count - 1
                strCol = .Columns(i).FieldName
                ' FIELD_GR becomes the hidden group column, and FieldNameSortGroup orders its
                ' groups by FIELD_SORT instead of alphabetically by caption. Every column not
                ' named in a case is hidden and kept out of the customization form, including the
                ' IS_MENGE/PREIS/EUDR/CERT flags, FIELD_TAG and the ROWNUMBER and ZEILENUMBRUCH
                ' columns. Those stay in the data rows for the routing and SQL code.
                Select Case strCol
                    Case "FIELD_GR"
                        .Columns(i).Caption = ColString("1761")
                        .Columns(i).Visible = False 'Hier allemal ok
                        .Columns(i).GroupIndex = 0
                        .Columns(i).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                        .Columns(i).FieldNameSortGroup = "FIELD_SORT"
                    Case "FIELD_SORT"
                        .Columns(i).Visible = False 'Hier allemal ok
                        .Columns(i).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                    Case "ID"
                        .Columns(i).Visible = False 'Hier allemal ok
                        .Columns(i).Caption = "ID"
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).OptionsColumn.TabStop = False
                    Case "IS_DETAIL"
                        .Columns(i).Caption = ColString("2747")
                    Case "IS_OVERVIEW"
                        .Columns(i).Caption = ColString("2748")
                    Case "IS_MAP_TOOLTIP"
                        .Columns(i).Caption = ColString("3303")
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    Case "JALVEVIA_FIELD"
                        .Columns(i).Caption = ColString("1275")
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).OptionsColumn.TabStop = False
                        JalviVia.C_GridDX.ColumnDisabled(.Columns(i))
                    Case "BEZEICHNUNG"
                        .Columns(i).Caption = ColString("2741")
                        .Columns(i).ColumnEdit = FormatColText(200)
                    Case "DATATYPE"
                        .Columns(i).Caption = ColString("2740")
                        .Columns(i).ColumnEdit = FormatColText(50)
                    Case "READONLY"
                        .Columns(i).Caption = ColString("2742")
                    Case "MANDATORY_STATUS"
                        .Columns(i).Caption = ColString("2698")
                        ' The '*' row has a NULL LDNR, which SQL Server sorts first in ascending
                        ' order, so '*' becomes item 0 of the list. The ItemCheck handler in
                        ' setColumnEditor treats index 0 as that entry. Statuses with UNZULASSIG =
                        ' 0 follow in LDNR order.
                        Dim strSQL As String = "select m.ID,m.Status from ( SELECT '*' AS ID, '*' as [Status] , null LDNR  UNION ALL select convert(nvarchar(10), T_JALVEVIA_STATUS.ID), convert(nvarchar(10),T_JALVEVIA_STATUS.ID) , T_JALVEVIA_STATUS.LDNR  from T_JALVEVIA_STATUS where UNZULASSIG =0  ) m order by m.LDNR "
                        .Columns(i).ColumnEdit = setColumnEditor(strSQL, gvJALVEVIA)
                    Case "BARCODE"
                        .Columns(i).Caption = ColString("4281")
                    Case "USER_EDIT"
                        .Columns(i).Caption = ColString("2745")
                    Case "DEFAULT_VALUE"
                        .Columns(i).Caption = ColString("3301")
                        .Columns(i).ColumnEdit = FormatColTextBtn(250, "DEFAULT_VALUE")
                    Case "SQL_VALUE"
                        .Columns(i).Caption = ColString("745")
                        .Columns(i).ColumnEdit = FormatColText(50)
                    Case "VALUE_DISPLAY"
                        .Columns(i).Caption = ColString("4135")
                        .Columns(i).ColumnEdit = FormatColText(50)
                    Case "SQL"
                        .Columns(i).Caption = ColString("2746")
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).OptionsColumn.TabStop = False
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(i))
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next i
        End With
        ' Group rows have negative handles starting at -1, so this expands only the first group.
        ' Later groups stay collapsed until opened or until a companion grid's focus sync expands
        ' a row.
        If gvJALVEVIA.GroupCount > 0 Then
            gvJALVEVIA.ExpandGroupRow(-1)
        End If
    End Sub
    ''' <summary>
    ''' Builds a button editor for strFieldName whose ellipsis opens a multi-line input box. The
    ''' same MaxLength applies to the cell and to the memo inside the box.
    ''' </summary>
    Private Function FormatColTextBtn(MaxLength As Integer, strFieldName As String) As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Dim ctlxry2 As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        With ctlxry2
            .MaxLength = MaxLength
            .Buttons.Clear()


            Dim btn As New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis)
            AddHandler btn.Click, Sub(sender As Object, e As EventArgs)
                                      ' The click acts only when the focused column is
                                      ' strFieldName and a data row is focused. Group rows have
                                      ' negative handles and are rejected by the second check.
                                      If gvJALVEVIA.FocusedColumn Is Nothing OrElse gvJALVEVIA.FocusedColumn.FieldName <> strFieldName Then
                                          Exit Sub
                                      End If
                                      If gvJALVEVIA.FocusedRowHandle < 0 Then
                                          Exit Sub
                                      End If
                                      ' CloseEditor first commits text typed into the cell, so the
                                      ' box opens with what the user sees rather than the
                                      ' previously stored value.
                                      gvJALVEVIA.CloseEditor()
                                      Dim FocusedValue As String = gvJALVEVIA.GetRowCellValue(gvJALVEVIA.FocusedRowHandle, strFieldName).ToString
                                      Dim MemoEdit As New DevExpress.XtraEditors.MemoEdit
                                      CType(MemoEdit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = MaxLength
                                      Dim iaBox = New DevExpress.XtraEditors.XtraInputBoxArgs With {
                                .Prompt = ColString("1276")
                                }
                                      iaBox.Caption = gvJALVEVIA.FocusedColumn.Caption
                                      iaBox.Editor = MemoEdit
                                      iaBox.Editor.Name = "EDITCONTROL"
                                      iaBox.DefaultButtonIndex = 0
                                      iaBox.DefaultResponse = FocusedValue

                                      ' XtraInputBox.Show returns Nothing when cancelled, leaving
                                      ' the cell unchanged. Otherwise the memo text is written
                                      ' into the focused row.
                                      Dim result As Object = DevExpress.XtraEditors.XtraInputBox.Show(iaBox)
                                      If result IsNot Nothing Then
                                          gvJALVEVIA.SetRowCellValue(gvJALVEVIA.FocusedRowHandle, strFieldName, result)
                                      End If
                                  End Sub
            .Buttons.Add(btn)

        End With
        Return ctlxry2
    End Function

    ''' <summary>
    ''' Value works opposite to editability: True is forwarded to each supplied companion while the
    ''' grid and ucrSQL are locked, and False unlocks them. A locked grid also makes
    ''' CheckColumn_DefaultValueSQL, UpdateColumn_SQL and CellValueChanged skip their work, since
    ''' they all test Editable.
    ''' </summary>
    Public Sub EnableButtons(Value As Boolean)
        gvJALVEVIA.OptionsBehavior.Editable = Not Value
        ucFieldDetail.EnableButtons(Value)
        ucFieldOverview.EnableButtons(Value)
        ucrSQL.ValueEnabled = Not Value
        ucFieldMengeDetail.EnableButtons(Value)
        ucFieldMengeOverview.EnableButtons(Value)
        ucFieldPreisDetail.EnableButtons(Value)
        ucFieldPreisOverview.EnableButtons(Value)
        If ExistEudr Then
            ucFieldEudrDetail.EnableButtons(Value)
            ucFieldEudrOverview.EnableButtons(Value)
        End If
        If ExistCert Then
            ucFieldCertDetail.EnableButtons(Value)
            ucFieldCertOverview.EnableButtons(Value)
        End If
    End Sub

    ''' <summary>
    ''' Returns the ticked fields as a compact string: entries are joined with ";" and each one is
    ''' ID + "d" + detail flag + "o" + overview flag. Example: ID 17 with detail only and ID 23 with
    ''' both give "17d1o0;23d1o1". No rows ticked gives "".
    ''' </summary>
    Public Function GetModelFields() As String
        ' The find filter is cleared, and DoEvents lets the view rebuild, so DataRowCount covers
        ' all rows and not only those matching a search.
        gvJALVEVIA.ClearFindFilter()
        gvJALVEVIA.FindFilterText = ""
        Application.DoEvents()

        Dim Result As String = ""
        For i = 0 To gvJALVEVIA.DataRowCount - 1
            Dim rowIndex As Integer = gvJALVEVIA.GetRowHandle(i)
            If gvJALVEVIA.GetDataRow(rowIndex) IsNot Nothing Then
                If CType(gvJALVEVIA.GetRowCellValue(rowIndex, "IS_DETAIL"), Boolean) Or CType(gvJALVEVIA.GetRowCellValue(rowIndex, "IS_OVERVIEW"), Boolean) Then
                    Result = Result & If(Result = "", "", ";") & gvJALVEVIA.GetRowCellValue(rowIndex, "ID").ToString &
                        "d" & If(CType(gvJALVEVIA.GetRowCellValue(rowIndex, "IS_DETAIL"), Boolean), "1", "0") &
                        "o" & If(CType(gvJALVEVIA.GetRowCellValue(rowIndex, "IS_OVERVIEW"), Boolean), "1", "0")
                End If
            End If
        Next

        Return Result
    End Function

    ''' <summary>
    ''' Returns one SELECT fragment per data row. With bolFilterOnly, only rows whose IS_OVERVIEW is
    ''' set are returned. Pending edits in ucrSQL and the grid are committed first.
    ''' </summary>
    Public Function GetSqlData(bolFilterOnly As Boolean) As List(Of String)
        Dim result As New List(Of String)

        ' UpdateColumn_SQL copies pending ucrSQL text into the focused row's SQL cell, and
        ' CloseEditor and UpdateCurrentRow commit any open cell edit, before any row is read.
        UpdateColumn_SQL()

        gvJALVEVIA.CloseEditor()
        gvJALVEVIA.UpdateCurrentRow()
        ' Column filters and the find text are cleared so filtered-out rows are emitted too.
        gvJALVEVIA.ClearColumnsFilter()

        gvJALVEVIA.FindFilterText = ""
        Application.DoEvents()

        For i = 0 To gvJALVEVIA.DataRowCount - 1
            Dim rowIndex As Integer = gvJALVEVIA.GetRowHandle(i)
            If gvJALVEVIA.GetDataRow(rowIndex) IsNot Nothing Then
                ' This runs before the filter check, so each data row's default-value SELECT is
                ' test-run even when the row is then skipped. showMsg False keeps it silent, and a
                ' failing default is written as NULL below.
                Dim bolCheckDefault As Boolean = CheckColumn_DefaultValueSQL(rowIndex, False)
                ' A DBNull IS_OVERVIEW counts as not set, so such rows are dropped when only
                ' filter rows are wanted.
                If bolFilterOnly AndAlso Not CBool(If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowIndex, "IS_OVERVIEW")), False, gvJALVEVIA.GetRowCellValue(rowIndex, "IS_OVERVIEW"))) Then
                    Continue For
                End If

                ' These group flags come from exact TYP matches in the query and choose which
                ' companion grid supplies row number and line break.
                Dim bolMenge As Boolean = gvJALVEVIA.GetDataRow(rowIndex)("IS_MENGE")
                Dim bolPreis As Boolean = gvJALVEVIA.GetDataRow(rowIndex)("IS_PREIS")
                Dim bolEudr As Boolean = gvJALVEVIA.GetDataRow(rowIndex)("IS_EUDR")
                Dim bolCert As Boolean = gvJALVEVIA.GetDataRow(rowIndex)("IS_CERT")


                ' Each string keeps a {0} placeholder for ID_KOPF, so it is a String.Format
                ' template. Example: ID 17 → "SELECT 017 ID,{0} ID_KOPF,N'INT' DATATYPE,...". Text
                ' values become N'...' with apostrophes doubled, or NULL when empty. The layout
                ' flags are not written themselves: the ROWNUMBER and ZEILENUMBRUCH values from
                ' the companions carry them, and IST_FILTER is 0.
                result.Add("SELECT 0" & gvJALVEVIA.GetRowCellValue(rowIndex, "ID").ToString & " ID,{0} ID_KOPF," &
                           If(gvJALVEVIA.GetRowCellValue(rowIndex, "DATATYPE").ToString = "", "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowIndex, "DATATYPE").ToString, "'", "''") & "'") & " DATATYPE," &
                           If(gvJALVEVIA.GetRowCellValue(rowIndex, "BEZEICHNUNG").ToString = "", "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowIndex, "BEZEICHNUNG").ToString, "'", "''") & "'") & " BEZEICHNUNG," &
                           If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowIndex, "READONLY")), "1", If(CType(gvJALVEVIA.GetRowCellValue(rowIndex, "READONLY"), Boolean), "1", "0")) & " READONLY," &
                           If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowIndex, "MANDATORY_STATUS")) OrElse gvJALVEVIA.GetRowCellValue(rowIndex, "MANDATORY_STATUS").ToString = "", "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowIndex, "MANDATORY_STATUS").ToString, "'", "''") & "'") & " MANDATORY_STATUS," &
                           If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowIndex, "BARCODE")), "0", If(CType(gvJALVEVIA.GetRowCellValue(rowIndex, "BARCODE"), Boolean), "1", "0")) & " BARCODE," &
                           If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowIndex, "USER_EDIT")), "0", If(CType(gvJALVEVIA.GetRowCellValue(rowIndex, "USER_EDIT"), Boolean), "1", "0")) & " USER_EDIT," &
                           If((gvJALVEVIA.GetRowCellValue(rowIndex, "DEFAULT_VALUE").ToString = "") Or (bolCheckDefault = False), "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowIndex, "DEFAULT_VALUE").ToString, "'", "''") & "'") & " DEFAULT_VALUE," &
                           If(gvJALVEVIA.GetRowCellValue(rowIndex, "SQL_VALUE").ToString = "", "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowIndex, "SQL_VALUE").ToString, "'", "''") & "'") & " SQL_VALUE," &
                           If(gvJALVEVIA.GetRowCellValue(rowIndex, "VALUE_DISPLAY").ToString = "", "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowIndex, "VALUE_DISPLAY").ToString, "'", "''") & "'") & " VALUE_DISPLAY," &
                           If(gvJALVEVIA.GetRowCellValue(rowIndex, "SQL").ToString = "", "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowIndex, "SQL").ToString, "'", "''") & "'") & " SQL," &
                           GetSQLRownumber(CInt(gvJALVEVIA.GetRowCellValue(rowIndex, "ID").ToString), "DETAIL", bolMenge, bolPreis, bolEudr, bolCert) & "," &
                           GetSQLLinebreak(CInt(gvJALVEVIA.GetRowCellValue(rowIndex, "ID").ToString), "DETAIL", bolMenge, bolPreis, bolEudr, bolCert) & "," &
                           GetSQLRownumber(CInt(gvJALVEVIA.GetRowCellValue(rowIndex, "ID").ToString), "OVERVIEW", bolMenge, bolPreis, bolEudr, bolCert) & "," &
                           GetSQLLinebreak(CInt(gvJALVEVIA.GetRowCellValue(rowIndex, "ID").ToString), "OVERVIEW", bolMenge, bolPreis, bolEudr, bolCert) & "," &
                           GetSQLRownumber(CInt(gvJALVEVIA.GetRowCellValue(rowIndex, "ID").ToString), "MAP_TOOLTIP", bolMenge, bolPreis, bolEudr, bolCert) & "," &
                           GetSQLLinebreak(CInt(gvJALVEVIA.GetRowCellValue(rowIndex, "ID").ToString), "MAP_TOOLTIP", bolMenge, bolPreis, bolEudr, bolCert) & ",0 IST_FILTER" _
                           )
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' For the three checkbox columns the toggled value is written into the row at once, so
    ''' CellValueChanged fires immediately and the companion grids follow without the user leaving
    ''' the cell.
    ''' </summary>
    Private Sub gvJALVEVIA_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvJALVEVIA.CellValueChanging

        Dim strCol As String = e.Column.FieldName
        Select Case strCol
            Case "IS_DETAIL", "IS_OVERVIEW", "IS_MAP_TOOLTIP"
                gvJALVEVIA.SetRowCellValue(e.RowHandle, e.Column, CType(e.Value, Boolean))
        End Select
    End Sub

    ''' <summary>
    ''' Builds a checked combo for MANDATORY_STATUS from strSQL. A Clear button writes "*" and a
    ''' Plus button writes DBNull into the focused row. In the popup, '*' and specific statuses are
    ''' kept from being checked together.
    ''' </summary>
    Private Function setColumnEditor(strSQL As String, gv As DevExpress.XtraGrid.Views.Grid.GridView) As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
        Dim esecoe = JalviVia.C_GridDX.FormatCheckedComboboxEdit(Table(strSQL))
        esecoe.SelectAllItemVisible = False
        Dim CheckededitorButtonPlus As New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus)
        Dim CheckededitorButtonClear As New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)
        esecoe.Buttons.Add(CheckededitorButtonClear)
        esecoe.Buttons.Add(CheckededitorButtonPlus)
        AddHandler CheckededitorButtonPlus.Click, Sub(s As Object, e As EventArgs)
                                                      ' Both buttons act only on a focused data row.
                                                      ' CloseEditor follows so the open editor is closed
                                                      ' after the cell value is replaced.
                                                      If gv.FocusedRowHandle >= 0 Then
                                                          gv.SetRowCellValue(gv.FocusedRowHandle, "MANDATORY_STATUS", DBNull.Value)
                                                          gv.CloseEditor()
                                                      End If
                                                  End Sub
        AddHandler CheckededitorButtonClear.Click, Sub(s As Object, e As EventArgs)
                                                       If gv.FocusedRowHandle >= 0 Then
                                                           gv.SetRowCellValue(gv.FocusedRowHandle, "MANDATORY_STATUS", "*")
                                                           gv.CloseEditor()
                                                       End If
                                                   End Sub

        ' These locals are shared by every popup opened through this repository item.
        ' bolInItemCheck blocks re-entry, because setting CheckState inside ItemCheck can change
        ' items while the handler is running. hookedPopupForms records forms that already have
        ' handlers.
        Dim bolInItemCheck As Boolean = False
        Dim hookedPopupForms As New HashSet(Of Object)
        AddHandler DirectCast(esecoe, DevExpress.XtraEditors.Repository.RepositoryItemPopupBase).Popup,
            Sub(s As Object, e As EventArgs)
                ' Popup fires on every opening. HashSet.Add returns False for a form seen before,
                ' so that form gets no second set of handlers and its items are not processed
                ' twice per click.
                Dim popupForm As DevExpress.XtraEditors.Popup.CheckedPopupContainerForm = TryCast(TryCast(s, DevExpress.Utils.Win.IPopupControl).PopupWindow, DevExpress.XtraEditors.Popup.CheckedPopupContainerForm)
                Dim checkedList As DevExpress.XtraEditors.CheckedListBoxControl = TryCast(popupForm.ActiveControl, DevExpress.XtraEditors.CheckedListBoxControl)
                ' The handlers below are attached only once per popup form.
                If Not hookedPopupForms.Add(popupForm) Then
                    Exit Sub
                End If
                ' Removing the form when it is disposed lets a new popup form be hooked later, and
                ' keeps the set from holding disposed forms.
                AddHandler popupForm.Disposed, Sub(sd As Object, ed As EventArgs) hookedPopupForms.Remove(sd)
                AddHandler popupForm.KeyDown,
                    Sub(s1 As Object, e1 As KeyEventArgs)
                        ' Delete in the popup unchecks every item at once and marks the key as
                        ' handled.
                        If e1.KeyCode = Keys.Delete Then
                            For Each item As DevExpress.XtraEditors.Controls.CheckedListBoxItem In checkedList.Items
                                item.CheckState = CheckState.Unchecked
                            Next
                            e1.Handled = True
                        End If
                    End Sub
                If checkedList IsNot Nothing Then
                    AddHandler checkedList.ItemCheck,
                        Sub(sItem As Object, eItem As DevExpress.XtraEditors.Controls.ItemCheckEventArgs)
                            ' Keeps '*' exclusive. Unchecking the last checked item re-checks '*'.
                            ' Checking '*' unchecks every other item. Any other change that leaves
                            ' something checked unchecks '*'. Example: with '*' checked, ticking
                            ' status 3 leaves only 3; ticking '*' again leaves only '*'.
                            If Not bolInItemCheck Then
                                bolInItemCheck = True
                                Dim lb As DevExpress.XtraEditors.CheckedListBoxControl = TryCast(sItem, DevExpress.XtraEditors.CheckedListBoxControl)
                                If lb.CheckedItemsCount = 0 Then
                                    lb.Items(0).CheckState = CheckState.Checked
                                ElseIf eItem.Index = 0 AndAlso eItem.State = CheckState.Checked Then
                                    ' Items are collected first because unchecking them while
                                    ' walking CheckedIndices would change that collection during
                                    ' the loop.
                                    Dim lstUncheck As New List(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem)
                                    For Each idx As Integer In lb.CheckedIndices
                                        If idx <> 0 Then
                                            lstUncheck.Add(lb.Items(idx))
                                        End If
                                    Next
                                    For Each item As DevExpress.XtraEditors.Controls.CheckedListBoxItem In lstUncheck
                                        lb.Items(item.Value).CheckState = CheckState.Unchecked
                                    Next
                                Else
                                    lb.Items(0).CheckState = CheckState.Unchecked
                                End If
                                bolInItemCheck = False
                            End If
                        End Sub
                End If
            End Sub

        Return esecoe
    End Function

    ''' <summary>
    ''' When quick hide is off, the column header menu keeps its Hide Column entry but disabled, so
    ''' columns cannot be hidden from there. With quick hide on, the menu is left as the grid builds
    ''' it.
    ''' </summary>
    Private Sub gvJALVEVIA_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvJALVEVIA.PopupMenuShowing
        If TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).OptionsCustomization.AllowQuickHideColumns Then
        Else
            If (e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Column) Then
                Dim gridViewColumnMenu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
                For i As Integer = 0 To gridViewColumnMenu.Items.Count - 1
                    If gridViewColumnMenu.Items(i).Tag = DevExpress.XtraGrid.Localization.GridStringId.MenuColumnHide Then
                        gridViewColumnMenu.Items(i).Enabled = False
                    End If
                Next i
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds the row number for FieldId in the companion grid of layout strTyp. The priority is
    ''' MENGE, PREIS, EUDR (if the pair exists), CERT (if the pair exists), then the base grid, the
    ''' same order CellValueChanged uses to add rows, so both must change together. MAP_TOOLTIP
    ''' matches no case, and a DETAIL lookup with no base detail grid keeps -1.
    ''' </summary>
    Private Function GetSQLRownumber(FieldId As Integer, strTyp As String, isMenge As Boolean, isPreis As Boolean, isEudr As Boolean, isCert As Boolean) As String
        Dim result As Integer = -1
        Select Case strTyp
            Case "DETAIL"
                If isMenge Then
                    result = ucFieldMengeDetail.GetRownumber(FieldId)
                ElseIf isPreis Then
                    result = ucFieldPreisDetail.GetRownumber(FieldId)
                ElseIf isEudr And ExistEudr Then
                    result = ucFieldEudrDetail.GetRownumber(FieldId)
                ElseIf isCert And ExistCert Then
                    result = ucFieldCertDetail.GetRownumber(FieldId)
                ElseIf ucFieldDetail Is Nothing Then
                Else
                    result = ucFieldDetail.GetRownumber(FieldId)
                End If
            Case "OVERVIEW"
                If isMenge Then
                    result = ucFieldMengeOverview.GetRownumber(FieldId)
                ElseIf isPreis Then
                    result = ucFieldPreisOverview.GetRownumber(FieldId)
                ElseIf isEudr And ExistEudr Then
                    result = ucFieldEudrOverview.GetRownumber(FieldId)
                ElseIf isCert And ExistCert Then
                    result = ucFieldCertOverview.GetRownumber(FieldId)
                Else
                    result = ucFieldOverview.GetRownumber(FieldId)
                End If
        End Select

        ' -1 means no row number and becomes SQL NULL. Example: 3 → "3 ROWNUMBER_DETAIL", -1 →
        ' "NULL ROWNUMBER_DETAIL". A MAP_TOOLTIP call gives "NULL ROWNUMBER_MAP_TOOLTIP".
        Return If(result = -1, "NULL", result) & " " & "ROWNUMBER_" & strTyp
    End Function

    ''' <summary>
    ''' Same routing as GetSQLRownumber, but it asks the chosen companion grid for the field's
    ''' line-break value.
    ''' </summary>
    Private Function GetSQLLinebreak(FieldId As Integer, strTyp As String, isMenge As Boolean, isPreis As Boolean, isEudr As Boolean, isCert As Boolean) As String
        Dim result As Integer = -1
        Select Case strTyp
            Case "DETAIL"
                If isMenge Then
                    result = ucFieldMengeDetail.GetLinebreak(FieldId)
                ElseIf isPreis Then
                    result = ucFieldPreisDetail.GetLinebreak(FieldId)
                ElseIf isEudr And ExistEudr Then
                    result = ucFieldEudrDetail.GetLinebreak(FieldId)
                ElseIf isCert And ExistCert Then
                    result = ucFieldCertDetail.GetLinebreak(FieldId)
                ElseIf ucFieldDetail Is Nothing Then
                Else
                    result = ucFieldDetail.GetLinebreak(FieldId)
                End If
            Case "OVERVIEW"
                If isMenge Then
                    result = ucFieldMengeOverview.GetLinebreak(FieldId)
                ElseIf isPreis Then
                    result = ucFieldPreisOverview.GetLinebreak(FieldId)
                ElseIf isEudr And ExistEudr Then
                    result = ucFieldEudrOverview.GetLinebreak(FieldId)
                ElseIf isCert And ExistCert Then
                    result = ucFieldCertOverview.GetLinebreak(FieldId)
                Else
                    result = ucFieldOverview.GetLinebreak(FieldId)
                End If
        End Select

        ' Unlike the row number, -1 becomes 1 rather than NULL, so a MAP_TOOLTIP call gives "1
        ' ZEILENUMBRUCH_MAP_TOOLTIP".
        Return If(result = -1, "1", result) & " " & "ZEILENUMBRUCH_" & strTyp
    End Function

    ''' <summary>
    ''' Checks the focused row with messages shown, for BeforeLeaveRow. With no focused data row
    ''' there is nothing to check and True is returned.
    ''' </summary>
    Private Function CheckColumn_DefaultValueSQL() As Boolean
        If gvJALVEVIA.FocusedRowHandle >= 0 Then
            Return CheckColumn_DefaultValueSQL(gvJALVEVIA.FocusedRowHandle, True)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns False only when the grid is editable, the row's DEFAULT_VALUE looks like SQL, and
    ''' running it fails. A locked grid, a negative handle or a plain value gives True.
    ''' </summary>
    Private Function CheckColumn_DefaultValueSQL(rowHandle As Integer, showMsg As Boolean) As Boolean
        If gvJALVEVIA.OptionsBehavior.Editable = False Then
            Return True
        End If
        If rowHandle >= 0 Then
            Dim strSql As String = gvJALVEVIA.GetRowCellValue(rowHandle, "DEFAULT_VALUE").ToString
            ' Only values containing "select " with a trailing space, in any case, are treated as
            ' SQL. "SELECT GETDATE()" is tested, while "0" or "select*" are kept as plain values.
            If strSql <> "" AndAlso strSql.ToLower.Contains("select ") Then
                Dim oJALVEVIAAppKonfig As New SoltaRo.C_LogistikAppConfig
                ' The statement, as prepared by SpecialStrUpd, runs inside a transaction that is
                ' rolled back both on success and on failure, so only whether it executes is
                ' checked.
                BeginTransaction()
                Try
                    Table(oJALVEVIAAppKonfig.SpecialStrUpd(strSql))
                    Rollback()
                Catch ex As Exception
                    Rollback()
                    If showMsg Then
                        ucMssgBox("DEFAULT_VALUE: Invalid SQL:" & vbNewLine & ex.Message, LanviVo.ucMssgBoxTyp.Critical_OK, "", "")
                    End If
                    Return False
                End Try
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' ucrSQL may be edited only while the grid is editable and a data row, not a group row, is
    ''' focused. The focus handlers at the end use this.
    ''' </summary>
    Private Function AllowEditColumn_SQL() As Boolean
        If gvJALVEVIA.OptionsBehavior.Editable = False Then
            Return False
        End If
        If gvJALVEVIA.FocusedRowHandle < 0 Then
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Copies ucrSQL's text into the focused row's SQL cell only after a test run succeeds. It
    ''' skips and returns True when the grid is locked, no data row is focused, or the editor is
    ''' empty, so an empty editor leaves the cell as it was. A failed run returns False, which
    ''' blocks leaving the row in BeforeLeaveRow.
    ''' </summary>
    Private Function UpdateColumn_SQL() As Boolean
        Dim result As Boolean = True
        If gvJALVEVIA.OptionsBehavior.Editable = False OrElse gvJALVEVIA.FocusedRowHandle < 0 Then
        Else
            Dim strSql As String = ucrSQL.Value
            If strSql = "" Then
            Else
                Dim oJALVEVIAAppKonfig As New SoltaRo.C_LogistikAppConfig
                BeginTransaction()
                Try
                    Table(oJALVEVIAAppKonfig.SpecialStrUpd(strSql))
                    Rollback()

                    gvJALVEVIA.SetRowCellValue(gvJALVEVIA.FocusedRowHandle, "SQL", ucrSQL.Value)
                Catch ex As Exception
                    Rollback()
                    result = False
                    ucMssgBox("Invalid SQL:" & vbNewLine & ex.Message, LanviVo.ucMssgBoxTyp.Information_OK, "", "")
                End Try
            End If
        End If
        Return result
    End Function
    ''' <summary>
    ''' Shows the focused row's SQL in ucrSQL. A group row has a negative handle and clears the
    ''' editor instead.
    ''' </summary>
    Private Sub gvJALVEVIA_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvJALVEVIA.FocusedRowChanged

        Dim dr As DataRow = gvJALVEVIA.GetDataRow(gvJALVEVIA.FocusedRowHandle)

        If gvJALVEVIA.FocusedRowHandle < 0 Then
            ucrSQL.Value = ""
        Else
            ucrSQL.Value = dr("SQL").ToString
        End If
    End Sub

    ''' <summary>
    ''' A row can be left only if the pending ucrSQL text passes its test run and the row's
    ''' default-value SQL runs. AndAlso skips the default check once the SQL check has failed.
    ''' </summary>
    Private Sub gvJALVEVIA_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvJALVEVIA.BeforeLeaveRow
        e.Allow = UpdateColumn_SQL() AndAlso CheckColumn_DefaultValueSQL()
    End Sub

    ''' <summary>
    ''' Does nothing while the grid is locked.
    ''' </summary>
    Private Sub gvJALVEVIA_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvJALVEVIA.CellValueChanged
        If gvJALVEVIA.OptionsBehavior.Editable = False Then
        Else
            Dim strCol As String = e.Column.FieldName
            Select Case strCol
                ' Caption edits are pushed to the base detail and overview grids only. The MENGE,
                ' PREIS, EUDR and CERT grids do not receive caption changes here.
                Case "BEZEICHNUNG"
                    If ucFieldDetail IsNot Nothing Then
                        ucFieldDetail.ChangeValue(
                            CInt(gvJALVEVIA.GetDataRow(e.RowHandle)("ID")),
                            e.Column.FieldName,
                            e.Value
                        )
                    End If
                    ucFieldOverview.ChangeValue(
                        CInt(gvJALVEVIA.GetDataRow(e.RowHandle)("ID")),
                        e.Column.FieldName,
                        e.Value
                    )

                ' FieldSelection runs first, with the row already holding its new flag. The row is
                ' then added to or removed from exactly one detail grid, chosen by the first true
                ' flag in the order MENGE, PREIS, EUDR, CERT. EUDR or CERT rows go to the base
                ' grid when their pair is absent. If the base detail grid is Nothing, such rows
                ' are not forwarded.
                Case "IS_DETAIL"
                    FieldSelection(CBool(e.Value), e.RowHandle)
                    If CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_MENGE")) Then
                        If CType(e.Value, Boolean) Then
                            ucFieldMengeDetail.AddField(gvJALVEVIA.GetDataRow(e.RowHandle))
                        Else
                            ucFieldMengeDetail.RemoveField(CInt(gvJALVEVIA.GetDataRow(e.RowHandle)("ID")))
                        End If
                    ElseIf CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_PREIS")) Then
                        If CType(e.Value, Boolean) Then
                            ucFieldPreisDetail.AddField(gvJALVEVIA.GetDataRow(e.RowHandle))
                        Else
                            ucFieldPreisDetail.RemoveField(CInt(gvJALVEVIA.GetDataRow(e.RowHandle)("ID")))
                        End If
                    ElseIf CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_EUDR")) And ExistEudr Then
                        If CType(e.Value, Boolean) Then
                            ucFieldEudrDetail.AddField(gvJALVEVIA.GetDataRow(e.RowHandle))
                        Else
                            ucFieldEudrDetail.RemoveField(CInt(gvJALVEVIA.GetDataRow(e.RowHandle)("ID")))
                        End If
                    ElseIf CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_CERT")) And ExistCert Then
                        If CType(e.Value, Boolean) Then
                            ucFieldCertDetail.AddField(gvJALVEVIA.GetDataRow(e.RowHandle))
                        Else
                            ucFieldCertDetail.RemoveField(CInt(gvJALVEVIA.GetDataRow(e.RowHandle)("ID")))
                        End If
                    ElseIf ucFieldDetail Is Nothing Then
                    Else
                        If CType(e.Value, Boolean) Then
                            ucFieldDetail.AddField(gvJALVEVIA.GetDataRow(e.RowHandle))
                        Else
                            ucFieldDetail.RemoveField(CInt(gvJALVEVIA.GetDataRow(e.RowHandle)("ID")))
                        End If
                    End If
                ' Same routing for the overview layout. The last branch adds or removes in the
                ' base overview grid without a null check.
                Case "IS_OVERVIEW"
                    FieldSelection(CBool(e.Value), e.RowHandle)
                    If CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_MENGE")) Then
                        If CType(e.Value, Boolean) Then
                            ucFieldMengeOverview.AddField(gvJALVEVIA.GetDataRow(e.RowHandle))
                        Else
                            ucFieldMengeOverview.RemoveField(CInt(gvJALVEVIA.GetDataRow(e.RowHandle)("ID")))
                        End If
                    ElseIf CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_PREIS")) Then
                        If CType(e.Value, Boolean) Then
                            ucFieldPreisOverview.AddField(gvJALVEVIA.GetDataRow(e.RowHandle))
                        Else
                            ucFieldPreisOverview.RemoveField(CInt(gvJALVEVIA.GetDataRow(e.RowHandle)("ID")))
                        End If

                    ElseIf CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_EUDR")) And ExistEudr Then
                        If CType(e.Value, Boolean) Then
                            ucFieldEudrOverview.AddField(gvJALVEVIA.GetDataRow(e.RowHandle))
                        Else
                            ucFieldEudrOverview.RemoveField(CInt(gvJALVEVIA.GetDataRow(e.RowHandle)("ID")))
                        End If
                    ElseIf CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_CERT")) And ExistCert Then
                        If CType(e.Value, Boolean) Then
                            ucFieldCertOverview.AddField(gvJALVEVIA.GetDataRow(e.RowHandle))
                        Else
                            ucFieldCertOverview.RemoveField(CInt(gvJALVEVIA.GetDataRow(e.RowHandle)("ID")))
                        End If
                    ElseIf CType(e.Value, Boolean) Then
                        ucFieldOverview.AddField(gvJALVEVIA.GetDataRow(e.RowHandle))
                    Else
                        ucFieldOverview.RemoveField(CInt(gvJALVEVIA.GetDataRow(e.RowHandle)("ID")))
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Raises OnFieldSelectionChanged for one grid row. Negative handles and rows without data are
    ''' ignored.
    ''' </summary>
    Private Sub FieldSelection(pAdd As Boolean, pRowHandle As Integer)
        If pRowHandle < 0 Then
            Exit Sub
        End If
        Dim dtRow As System.Data.DataRow = gvJALVEVIA.GetDataRow(pRowHandle)
        If dtRow Is Nothing Then
            Exit Sub
        End If
        Dim ColNames As New List(Of String) From {"IS_DETAIL", "IS_OVERVIEW", "IS_MAP_TOOLTIP"}
        Dim strModulName As String = Jalvevia
        Dim strModulQuelle As String = dtRow.Item("FIELD_TAG").ToString
        Dim strField As String = dtRow.Item("JALVEVIA_FIELD").ToString
        Dim strCaption As String = dtRow.Item("BEZEICHNUNG").ToString

        ' Example: unticking IS_DETAIL while IS_OVERVIEW is still ticked raises nothing. Unticking
        ' the last of the three raises pIsAdded False. Adding always raises.
        If pAdd = False Then
            For i = 0 To ColNames.Count - 1
                If dtRow.Table.Columns.Contains(ColNames(i)) Then
                    If CType(dtRow(ColNames(i)), Boolean) Then
                        'Eine Kolonne die angehakt bleibt: Wert muss vorhanden bleiben
                        Exit Sub
                    End If
                End If
            Next
        End If
        RaiseEvent OnFieldSelectionChanged(pAdd, strModulName, strModulQuelle, strField, strCaption)
    End Sub

    ''' <summary>
    ''' Re-announces every data row with any of the three layout flags set, raising the event with
    ''' pIsAdded True once per such row. Null flags count as unset, and no removals are raised here.
    ''' </summary>
    Public Sub GetUsedStringsStrings()
        For i = 0 To gvJALVEVIA.DataRowCount - 1
            Dim rowIndex As Integer = gvJALVEVIA.GetRowHandle(i)
            If gvJALVEVIA.GetDataRow(rowIndex) IsNot Nothing Then
                Dim isOverview As Boolean = If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowIndex, "IS_OVERVIEW")), False, CType(gvJALVEVIA.GetRowCellValue(rowIndex, "IS_OVERVIEW"), Boolean))
                Dim isDetail As Boolean = If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowIndex, "IS_DETAIL")), False, CType(gvJALVEVIA.GetRowCellValue(rowIndex, "IS_DETAIL"), Boolean))
                Dim isMapTooltip As Boolean = If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowIndex, "IS_MAP_TOOLTIP")), False, CType(gvJALVEVIA.GetRowCellValue(rowIndex, "IS_MAP_TOOLTIP"), Boolean))

                If isOverview Or isDetail Or isMapTooltip Then
                    Dim dtRow As System.Data.DataRow = gvJALVEVIA.GetDataRow(rowIndex)
                    Dim strModulName As String = Jalvevia
                    Dim strModulQuelle As String = dtRow.Item("FIELD_TAG").ToString
                    Dim strField As String = dtRow.Item("JALVEVIA_FIELD").ToString
                    Dim strCaption As String = dtRow.Item("BEZEICHNUNG").ToString

                    RaiseEvent OnFieldSelectionChanged(True, strModulName, strModulQuelle, strField, strCaption)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each draw of a DATATYPE cell first clears any earlier mark, then sets a warning if the value
    ''' fails CheckDatatype. This is only a visual hint: ValidDataRow checks only for an empty
    ''' value.
    ''' </summary>
    Private Sub gvJALVEVIA_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvJALVEVIA.CustomDrawCell
        Dim strCol As String = e.Column.FieldName
        Select Case strCol
            Case "DATATYPE"
                JalviVia.C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.None, "")
                If e.CellValue IsNot Nothing AndAlso Not CheckDatatype(e.CellValue.ToString) Then
                    JalviVia.C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Warning, "Bitte prüfen Datentyp ")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Case-insensitive substring test against the known type words. "NVARCHAR(100)" passes through
    ''' varchar and "BIGINT" through int, while "DECIMAL(15,2)" and "" fail. The order of the checks
    ''' does not change the result.
    ''' </summary>
    Private Function CheckDatatype(strValue As String) As Boolean
        'VARCHAR(MAX)
        'DD.MM.YYYY
        'HHMMSS
        'NUMERIC(15,2)
        'INT
        'BIT
        Dim result As Boolean = True
        If strValue.ToLower.Contains("varchar") Then
        ElseIf strValue.ToLower.Contains("DD.MM.YYYY".ToLower) Then
        ElseIf strValue.ToLower.Contains("HHMMSS".ToLower) Then
        ElseIf strValue.ToLower.Contains("numeric") Then
        ElseIf strValue.ToLower.Contains("int") Then
        ElseIf strValue.ToLower.Contains("bit") Then
        Else
            result = False
        End If

        Return result
    End Function

    ''' <summary>
    ''' CloseEditor commits an open cell first. RowCount includes group rows, but GetDataRow is
    ''' Nothing for them, so they are skipped. The loop stops at the first invalid row and returns
    ''' False.
    ''' </summary>
    Public Function ValidGrid() As Boolean
        Dim result As Boolean = True

        gvJALVEVIA.CloseEditor()

        For i = 0 To gvJALVEVIA.RowCount - 1
            Dim rowIndex As Integer = gvJALVEVIA.GetRowHandle(i)
            If gvJALVEVIA.GetDataRow(rowIndex) IsNot Nothing Then
                Dim bolValid As Boolean = ValidDataRow(rowIndex)
                If Not bolValid Then
                    result = bolValid
                    Exit For
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' A row is valid unless its DATATYPE is Nothing or empty. The error is set on the whole
    ''' column, using the 2698 caption, and the check stops there.
    ''' </summary>
    Private Function ValidDataRow(rowIndex As Integer) As Boolean
        Dim result As Boolean = True
        For i = 0 To gvJALVEVIA.Columns.Count - 1
            Dim strCol As String = gvJALVEVIA.Columns(i).FieldName
            Select Case strCol
                Case "DATATYPE"
                    If gvJALVEVIA.GetRowCellValue(rowIndex, gvJALVEVIA.Columns(i).FieldName) Is Nothing OrElse gvJALVEVIA.GetRowCellValue(rowIndex, gvJALVEVIA.Columns(i).FieldName).ToString = "" Then
                        gvJALVEVIA.SetColumnError(gvJALVEVIA.Columns(i), ColString("2698"))
                        result = False
                        Exit For
                    End If
            End Select
        Next
        Return result
    End Function
    ''' <summary>
    ''' NoAction suppresses the grid's default message for an invalid row, so the user sees only the
    ''' column error while the row stays focused.
    ''' </summary>
    Private Sub gvJALVEVIA_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvJALVEVIA.InvalidRowException
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Row validation uses the same DATATYPE rule as ValidGrid, so an empty data type blocks
    ''' leaving the row.
    ''' </summary>
    Private Sub gvJALVEVIA_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvJALVEVIA.ValidateRow
        e.Valid = ValidDataRow(e.RowHandle)
    End Sub

    ''' <summary>
    ''' A non-empty value in the SQL column is run exactly as written, without SpecialStrUpd, inside
    ''' a rolled-back transaction. On failure the database message becomes the editor's error text
    ''' and the value is rejected.
    ''' </summary>
    Private Sub gvJALVEVIA_ValidatingEditor(sender As Object, e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gvJALVEVIA.ValidatingEditor
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
        If view.FocusedColumn.FieldName = "SQL" Then
            If e.Value IsNot Nothing AndAlso e.Value.ToString <> "" Then
                BeginTransaction()
                Try
                    Table(e.Value.ToString)
                    Rollback()

                    e.Valid = True
                Catch ex As Exception
                    Rollback()
                    e.ErrorText = "Invalid SQL:" & ex.Message
                    e.Valid = False
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' LostFocus and Leave both commit the editor text, so it reaches the cell whichever of them
    ''' fires. Running UpdateColumn_SQL twice writes the same value again.
    ''' </summary>
    Private Sub ucrSQL_LostFocus(sender As Object, e As EventArgs) Handles ucrSQL.LostFocus
        UpdateColumn_SQL()
    End Sub

    Private Sub ucrSQL_Leave(sender As Object, e As EventArgs) Handles ucrSQL.Leave
        UpdateColumn_SQL()
    End Sub

    ''' <summary>
    ''' When the editor may not be edited, focus is sent back to the grid, so ucrSQL cannot be typed
    ''' into while locked or while a group row is focused.
    ''' </summary>
    Private Sub ucrSQL_GotFocus(sender As Object, e As EventArgs) Handles ucrSQL.GotFocus
        If AllowEditColumn_SQL() Then
        Else
            gcJALVEVIA.Focus()
            gvJALVEVIA.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same guard on Enter, which fires for keyboard navigation as well as mouse focus.
    ''' </summary>
    Private Sub ucrSQL_Enter(sender As Object, e As EventArgs) Handles ucrSQL.Enter
        If AllowEditColumn_SQL() Then
        Else
            gcJALVEVIA.Focus()
            gvJALVEVIA.Focus()
        End If
    End Sub

End Class
