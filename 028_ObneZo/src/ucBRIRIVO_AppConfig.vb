' Lets a user decide, for each field of one type code, whether it appears in the detail, overview
' and map-tooltip layouts, and edit its caption, data type, flags, default value and SQL. The
' edits are turned into SQL SELECT fragments for saving. A Run* method must be called first: it
' stores up to eleven sub-grid controls, gives each a field type and caption, and loads data
' through RefreshGrid. The main grid gvJALVEVIA holds every field row. Checking a box in it adds
' or removes that row in the matching sub-grid and raises OnFieldSelectionChanged, while focusing
' a row in some sub-grids moves the main grid to the same field. GetSqlData reads row order and
' line breaks back from the sub-grids, and free-text SQL and SQL default values are test-run
' inside a transaction that is rolled back before they are accepted.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.Utils.Win
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore
Imports ObneZo.SoltaRo
Imports SoltaRo

Public Class ucBRIRIVO_AppConfig
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Arguments raised with OnFieldSelectionChanged: whether the field was added, the current
    ''' Jalvevia code, the row's FIELD_TAG, its JALVEVIA_FIELD name and its BEZEICHNUNG caption.
    ''' </summary>
    Public Delegate Sub FieldSelectionChanged(pIsAdded As Boolean, pModulName As String, pModulQuelle As String, pField As String, pCaption As String)
    ''' <summary>
    ''' Raised by FieldSelection when a checkbox changes and by GetUsedStringsStrings once per
    ''' selected row. An add is raised every time a box is checked, so a listener can receive the
    ''' same field more than once.
    ''' </summary>
    Public Event OnFieldSelectionChanged As FieldSelectionChanged
    ''' <summary>
    ''' Hidden keeps the Windows Forms designer from serializing this property into designer code,
    ''' so it is only set at runtime.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf As Integer
    ''' <summary>
    ''' Type code that drives the whole control. It prefixes the grid and view names, picks the
    ''' caption prefix and is pushed into every sub-grid. It is also quoted into the field query
    ''' with single quotes doubled. Set it before any Run* call.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Jalvevia As String
    ''' <summary>
    ''' Mode string compared against TO_FILTER, SIN_FILTER, TO and TDN. The filter modes hide the
    ''' detail, read-only, mandatory and barcode columns and make the query join the filter
    ''' configuration rows. Set it before a Run* call, because RunConfig reads IsFilter.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property GridType As String

    ''' <summary>
    ''' Localized captions keyed by number strings, filled by RunConfig. RefreshGrid and the column
    ''' setups index it, so calling them before a Run* method dereferences Nothing.
    ''' </summary>
    Private ColString As Collection = Nothing
    ''' <summary>
    ''' Sub-grids supplied by the Run* methods. Each shows the fields picked for one target and owns
    ''' the row order and line-break settings for them. Detail and map tooltip may be Nothing. The
    ''' overview grid is used without a check in RunConfig, RefreshGrid, EnableButtons and the
    ''' change handler, so it must be given.
    ''' </summary>
    Private ucFieldDetail As ucBRIRIVO_AppConfigFields
    Private ucFieldOverview As ucBRIRIVO_AppConfigFields
    Private ucFieldProjDetail As ucBRIRIVO_AppConfigFields
    Private ucFieldProjOverview As ucBRIRIVO_AppConfigFields
    Private ucFieldMapTooltip As ucBRIRIVO_AppConfigFields
    Private ucFieldWarenDetail As ucBRIRIVO_AppConfigFields
    Private ucFieldWarenOverview As ucBRIRIVO_AppConfigFields
    Private ucFieldEudrDetail As ucBRIRIVO_AppConfigFields
    Private ucFieldEudrOverview As ucBRIRIVO_AppConfigFields
    Private ucFieldCertDetail As ucBRIRIVO_AppConfigFields
    Private ucFieldCertOverview As ucBRIRIVO_AppConfigFields
    ''' <summary>
    ''' These start as Nothing and are passed, through TryCast, for the sub-grids a Run* wrapper
    ''' does not offer; TryCast of Nothing yields Nothing.
    ''' </summary>
    Private nullEUDR_detail As Object = Nothing
    Private nullEUDR_Overview As Object = Nothing
    Private nullCERT_detail As Object = Nothing
    Private nullCERT_Overview As Object = Nothing
    Private nullMapTooltip As Object = Nothing
    ''' <summary>
    ''' A target pair counts only when both its detail and its overview grid were supplied. With
    ''' only one of them, the pair is not configured, refreshed or asked for row numbers, and its
    ''' rows fall back to the main grids.
    ''' </summary>
    Private ReadOnly Property ExistProject As Boolean
        Get
            If ucFieldProjDetail IsNot Nothing AndAlso ucFieldProjOverview IsNot Nothing Then Return True
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Same pairing rule as ExistProject, applied to the Waren grids; the EUDR and certificate
    ''' checks below follow it too.
    ''' </summary>
    Private ReadOnly Property ExistWaren As Boolean
        Get
            If ucFieldWarenDetail IsNot Nothing AndAlso ucFieldWarenOverview IsNot Nothing Then Return True
            Return False
        End Get
    End Property
    Private ReadOnly Property ExistEudr As Boolean
        Get
            If ucFieldEudrDetail IsNot Nothing AndAlso ucFieldEudrOverview IsNot Nothing Then Return True
            Return False
        End Get
    End Property
    Private ReadOnly Property ExistCert As Boolean
        Get
            If ucFieldCertDetail IsNot Nothing AndAlso ucFieldCertOverview IsNot Nothing Then Return True
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Filter mode supplies only the overview grid, so there is no detail or map-tooltip target and
    ''' every typed pair is absent.
    ''' </summary>
    Public Sub RunFilter(_ucFieldOverview As ucBRIRIVO_AppConfigFields)
        RunConfig(Nothing, _ucFieldOverview, Nothing, Nothing, Nothing, Nothing, TryCast(nullEUDR_detail, ucBRIRIVO_AppConfigFields), TryCast(nullEUDR_Overview, ucBRIRIVO_AppConfigFields), TryCast(nullCERT_detail, ucBRIRIVO_AppConfigFields), TryCast(nullCERT_Overview, ucBRIRIVO_AppConfigFields), TryCast(nullMapTooltip, ucBRIRIVO_AppConfigFields))
    End Sub
    ''' <summary>
    ''' Supplies the detail, overview, EUDR and certificate grids. The project and Waren pairs stay
    ''' Nothing, so rows of those types fall through to the main detail and overview grids.
    ''' </summary>
    Public Sub RunSIN(_ucFieldDetail As ucBRIRIVO_AppConfigFields, _ucFieldOverview As ucBRIRIVO_AppConfigFields, _ucFieldEudrDetail As ucBRIRIVO_AppConfigFields, _ucFieldEudrOverview As ucBRIRIVO_AppConfigFields, _ucFieldCertDetail As ucBRIRIVO_AppConfigFields, _ucFieldCertOverview As ucBRIRIVO_AppConfigFields)
        RunConfig(_ucFieldDetail, _ucFieldOverview, Nothing, Nothing, Nothing, Nothing, _ucFieldEudrDetail, _ucFieldEudrOverview, _ucFieldCertDetail, _ucFieldCertOverview, TryCast(nullMapTooltip, ucBRIRIVO_AppConfigFields))
    End Sub
    ''' <summary>
    ''' Adds the project and Waren pairs, but no map-tooltip grid.
    ''' </summary>
    Public Sub RunTDN(_ucFieldDetail As ucBRIRIVO_AppConfigFields, _ucFieldOverview As ucBRIRIVO_AppConfigFields, _ucFieldProj As ucBRIRIVO_AppConfigFields, _ucFieldProjOverview As ucBRIRIVO_AppConfigFields, _ucFielWaren As ucBRIRIVO_AppConfigFields, _ucFieldWarenOverview As ucBRIRIVO_AppConfigFields, _ucFieldEudrDetail As ucBRIRIVO_AppConfigFields, _ucFieldEudrOverview As ucBRIRIVO_AppConfigFields, _ucFieldCertDetail As ucBRIRIVO_AppConfigFields, _ucFieldCertOverview As ucBRIRIVO_AppConfigFields)
        RunConfig(_ucFieldDetail, _ucFieldOverview, _ucFieldProj, _ucFieldProjOverview, _ucFielWaren, _ucFieldWarenOverview, _ucFieldEudrDetail, _ucFieldEudrOverview, _ucFieldCertDetail, _ucFieldCertOverview, TryCast(nullMapTooltip, ucBRIRIVO_AppConfigFields))
    End Sub
    ''' <summary>
    ''' The only wrapper that supplies every grid, including the map tooltip.
    ''' </summary>
    Public Sub RunTO(_ucFieldDetail As ucBRIRIVO_AppConfigFields, _ucFieldOverview As ucBRIRIVO_AppConfigFields, _ucFieldProj As ucBRIRIVO_AppConfigFields, _ucFieldProjOverview As ucBRIRIVO_AppConfigFields, _ucFielWaren As ucBRIRIVO_AppConfigFields, _ucFieldWarenOverview As ucBRIRIVO_AppConfigFields, _ucFieldEudrDetail As ucBRIRIVO_AppConfigFields, _ucFieldEudrOverview As ucBRIRIVO_AppConfigFields, _ucFieldCertDetail As ucBRIRIVO_AppConfigFields, _ucFieldCertOverview As ucBRIRIVO_AppConfigFields, _ucFieldMapTooltip As ucBRIRIVO_AppConfigFields)
        RunConfig(_ucFieldDetail, _ucFieldOverview, _ucFieldProj, _ucFieldProjOverview, _ucFielWaren, _ucFieldWarenOverview, _ucFieldEudrDetail, _ucFieldEudrOverview, _ucFieldCertDetail, _ucFieldCertOverview, _ucFieldMapTooltip)
    End Sub
    ''' <summary>
    ''' Shared setup behind the Run* wrappers. It names the grid and view after the type code, loads
    ''' captions and stores the sub-grids. Each present sub-grid gets its Jalvevia, a FieldType
    ''' string and a caption. Data for header 0 is then loaded, and focus syncing is wired last.
    ''' ucFieldOverview is dereferenced without a check, so the overview argument must not be
    ''' Nothing.
    ''' </summary>
    Private Sub RunConfig(_ucFieldDetail As ucBRIRIVO_AppConfigFields, _ucFieldOverview As ucBRIRIVO_AppConfigFields, _ucFieldProj As ucBRIRIVO_AppConfigFields, _ucFieldProjOverview As ucBRIRIVO_AppConfigFields, _ucFielWaren As ucBRIRIVO_AppConfigFields, _ucFieldWarenOverview As ucBRIRIVO_AppConfigFields, _ucFielEudr As ucBRIRIVO_AppConfigFields, __ucFielEudrOverview As ucBRIRIVO_AppConfigFields, _ucFielCert As ucBRIRIVO_AppConfigFields, _ucFielCertOverview As ucBRIRIVO_AppConfigFields, _ucFieldMapTooltip As ucBRIRIVO_AppConfigFields)
        ' The type-code prefix gives instances with different codes distinct view and grid names.
        gvJALVEVIA.Name = Jalvevia & "_gvJALVEVIA"
        gcJALVEVIA.Name = Jalvevia & "_gcJALVEVIA"

        ' A VB Collection throws on a missing key, so any caption key read later in this class
        ' must appear in this list.
        ColString = C_Loc.LoadColString(1, "11,511,745,2547,2545,2695,2696,2698,2179,2180,2178,1761,1275,2740,2741,2742,2743,2744,2745,2746,2747,2748,2804,2805,3301,3302,3303,3304,3305,4135,1276,4281,2697,5265,2196", "")
        Dim strTyp As String = ""
        ' A Jalvevia code other than these three leaves strTyp empty, so the captions lose their
        ' type prefix.
        Select Case Jalvevia
            Case SoltaRo.JalveviaType.Transport.JALVEVIA_Kode : strTyp = ColString("2179")
            Case SoltaRo.JalveviaType.Lieferschein.JALVEVIA_Kode : strTyp = ColString("2180")
            Case SoltaRo.JalveviaType.Bereitstellungsmeldung.JALVEVIA_Kode : strTyp = ColString("2178")
        End Select
        ucrSQL.ValueCaption = ColString("2746")
        ucFieldDetail = _ucFieldDetail
        ucFieldOverview = _ucFieldOverview
        ucFieldProjDetail = _ucFieldProj
        ucFieldProjOverview = _ucFieldProjOverview
        ucFieldWarenDetail = _ucFielWaren
        ucFieldWarenOverview = _ucFieldWarenOverview
        ucFieldEudrDetail = _ucFielEudr
        ucFieldEudrOverview = __ucFielEudrOverview
        ucFieldCertDetail = _ucFielCert
        ucFieldCertOverview = _ucFielCertOverview
        ucFieldMapTooltip = _ucFieldMapTooltip

        ' Detail is optional; every later use of ucFieldDetail checks for Nothing first.
        If ucFieldDetail IsNot Nothing Then
            ucFieldDetail.Jalvevia = Jalvevia
            ucFieldDetail.FieldType = "DETAIL"
            ucFieldDetail.GridCaption = strTyp
        End If


        ucFieldOverview.Jalvevia = Jalvevia
        ucFieldOverview.FieldType = "OVERVIEW"
        ' The overview caption is the type prefix, a space and a fixed suffix. With an unknown
        ' code the prefix is empty, so the caption starts with a space.
        ucFieldOverview.GridCaption = strTyp & " " & ColString("2805")
        ' IsFilter reads GridType, so GridType must already be set when this runs.
        ucFieldOverview.IsFilter = IsFilter()

        ' The project grids get PROJ and PROJ_OVERVIEW. The Waren, EUDR and certificate pairs
        ' below follow the same pattern with their own FieldType strings and captions.
        If ExistProject Then
            ucFieldProjDetail.Jalvevia = Jalvevia
            ucFieldProjDetail.FieldType = "PROJ"
            ucFieldProjDetail.GridCaption = ColString("2804")
            ucFieldProjOverview.Jalvevia = Jalvevia
            ucFieldProjOverview.FieldType = "PROJ_OVERVIEW"
            ucFieldProjOverview.GridCaption = ColString("2804") & " " & ColString("2805")
        End If
        If ExistWaren Then

            ucFieldWarenDetail.Jalvevia = Jalvevia
            ucFieldWarenDetail.FieldType = "WAREN"
            ucFieldWarenDetail.GridCaption = ColString("2697")

            ucFieldWarenOverview.Jalvevia = Jalvevia
            ucFieldWarenOverview.FieldType = "WAREN_OVERVIEW"
            ucFieldWarenOverview.GridCaption = ColString("2697") & " " & ColString("2805")
        End If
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
        ' The map tooltip is a single grid without an overview partner.
        If ucFieldMapTooltip IsNot Nothing Then
            ucFieldMapTooltip.Jalvevia = Jalvevia
            ucFieldMapTooltip.FieldType = "MAP"
            ucFieldMapTooltip.GridCaption = ColString("3305")
        End If
        ' Loads the sub-grids and the main grid for header id 0 before any focus handlers exist;
        ' another header can be loaded later through RefreshGrid.
        RefreshGrid(0)


        ' Only these five grids sync focus to the main grid; the Waren, EUDR and certificate grids
        ' are not in the array. Handlers are added on each call, so running RunConfig twice with
        ' the same grids attaches them twice.
        For Each ucField As ucBRIRIVO_AppConfigFields In {ucFieldDetail, ucFieldOverview, ucFieldProjDetail, ucFieldProjOverview, ucFieldMapTooltip}
            If ucField IsNot Nothing Then
                AddHandler ucField.gvField.FocusedRowChanged, Sub(s As Object, e As FocusedRowChangedEventArgs)
                                                                  Dim gvField As GridView = s
                                                                  ' Setting the sub-grid view's Tag to True suspends
                                                                  ' this sync.
                                                                  If gvField.Tag IsNot Nothing AndAlso gvField.Tag = True Then Return
                                                                  If e.FocusedRowHandle >= 0 Then
                                                                      ' Prefixing 0 lets an empty value still convert to
                                                                      ' Integer: ID 57 becomes "057", read as 57, and
                                                                      ' DBNull becomes "0", read as 0.
                                                                      Dim FieldId As Integer = "0" & gvField.GetDataRow(e.FocusedRowHandle)("ID_T_JALVEVIA_FELDER").ToString
                                                                      ' Looks up the main-grid row whose ID column shows
                                                                      ' that text, starting at row 0. Integer.MinValue is
                                                                      ' the grid's invalid row handle, returned when no
                                                                      ' row matches.
                                                                      Dim newRowHandle As Integer = gvJALVEVIA.LocateByDisplayText(0, gvJALVEVIA.Columns("ID"), FieldId.ToString)
                                                                      ' Focus moves only when the row exists and is not
                                                                      ' already focused.
                                                                      If newRowHandle <> Integer.MinValue AndAlso gvJALVEVIA.FocusedRowHandle <> newRowHandle Then
                                                                          gvJALVEVIA.FocusedRowHandle = newRowHandle
                                                                          gvJALVEVIA.MakeRowVisible(newRowHandle)
                                                                          gvJALVEVIA.SetRowExpanded(newRowHandle, True)
                                                                      End If
                                                                  End If
                                                              End Sub

            End If
        Next


    End Sub
    ''' <summary>
    ''' True only for the two filter modes; any other GridType, including an empty one, counts as
    ''' non-filter.
    ''' </summary>
    Private Function IsFilter() As Boolean
        Return GridType = "TO_FILTER" Or GridType = "SIN_FILTER"
    End Function
    Private Function IsBillingInfo() As Boolean
        Return GridType = "TO" Or GridType = "TDN"
    End Function
    ''' <summary>
    ''' Hides every column, then gives the chosen ones a VisibleIndex. In the DevExpress grid a
    ''' non-negative VisibleIndex shows the column, and the numbers only set relative order, so
    ''' DEFAULT_VALUE at 19 lands after SQL at 12. Filter mode leaves IS_DETAIL, READONLY,
    ''' MANDATORY_STATUS and BARCODE hidden. The columns must already exist, so call this after
    ''' RefreshGrid.
    ''' </summary>
    Public Sub SetColumnOrder()
        With gvJALVEVIA
            For c As Integer = 0 To .Columns.Count - 1
                .Columns(c).Visible = False
            Next
        End With
        If Not IsFilter() Then
            gvJALVEVIA.Columns("IS_DETAIL").VisibleIndex = 0
        End If
        gvJALVEVIA.Columns("IS_OVERVIEW").VisibleIndex = 1
        ' The map-tooltip column is shown only for the Transport code and not in TO_FILTER mode.
        If Jalvevia = SoltaRo.JalveviaType.Transport.JALVEVIA_Kode And Not GridType = "TO_FILTER" Then gvJALVEVIA.Columns("IS_MAP_TOOLTIP").VisibleIndex = 2
        gvJALVEVIA.Columns("JALVEVIA_FIELD").VisibleIndex = 3
        gvJALVEVIA.Columns("DATATYPE").VisibleIndex = 4
        gvJALVEVIA.Columns("BEZEICHNUNG").VisibleIndex = 5
        If Not IsFilter() Then
            gvJALVEVIA.Columns("READONLY").VisibleIndex = 6
            gvJALVEVIA.Columns("MANDATORY_STATUS").VisibleIndex = 7
            gvJALVEVIA.Columns("BARCODE").VisibleIndex = 8
        End If
        gvJALVEVIA.Columns("USER_EDIT").VisibleIndex = 9
        gvJALVEVIA.Columns("DEFAULT_VALUE").VisibleIndex = 19
        gvJALVEVIA.Columns("SQL_VALUE").VisibleIndex = 10
        gvJALVEVIA.Columns("VALUE_DISPLAY").VisibleIndex = 11
        gvJALVEVIA.Columns("SQL").VisibleIndex = 12

    End Sub

    ''' <summary>
    ''' Reloads everything for one header id. Each present sub-grid runs first. Then the main grid's
    ''' data source is replaced by a fresh query, and every column's caption, editor and visibility
    ''' is set again.
    ''' </summary>
    Public Sub RefreshGrid(KopfId As Integer)
        If ucFieldDetail IsNot Nothing Then ucFieldDetail.Run(KopfId)
        ucFieldOverview.Run(KopfId)
        If ExistProject Then
            ucFieldProjDetail.Run(KopfId)
            ucFieldProjOverview.Run(KopfId)
        End If
        If ExistWaren Then
            ucFieldWarenDetail.Run(KopfId)
            ucFieldWarenOverview.Run(KopfId)
        End If
        If ExistEudr Then
            ucFieldEudrDetail.Run(KopfId)
            ucFieldEudrOverview.Run(KopfId)
        End If
        If ExistCert Then
            ucFieldCertDetail.Run(KopfId)
            ucFieldCertOverview.Run(KopfId)
        End If
        ucFieldMapTooltip?.Run(KopfId)
        ' Same prefix choice as in RunConfig. It is quoted into FIELD_GR as the group name for the
        ' base and _FREE types.
        Dim strTyp As String = ""
        Select Case Jalvevia
            Case SoltaRo.JalveviaType.Transport.JALVEVIA_Kode : strTyp = ColString("2179")
            Case SoltaRo.JalveviaType.Lieferschein.JALVEVIA_Kode : strTyp = ColString("2180")
            Case SoltaRo.JalveviaType.Bereitstellungsmeldung.JALVEVIA_Kode : strTyp = ColString("2178")
        End Select
        Dim Where As String = ""
        ' Decides which configuration rows the LEFT JOIN picks: IST_FILTER, with NULL read as 0,
        ' must equal this flag. The header id is written as "0" & KopfId, so 0 gives 00 and 12
        ' gives 012, both read as numbers. Where no configuration row matches, READONLY is 1,
        ' BARCODE and USER_EDIT are 0, and the caption comes from LANG, then FELD_NAME. IS_DETAIL,
        ' IS_OVERVIEW and IS_MAP_TOOLTIP are true only where the matching ROWNUMBER is set.
        Dim bolIsFilter As Boolean = False
        IsBillingInfo()
        ' Both branches build the same LIKE on the type code, so every TYP containing the code
        ' comes back, including the _FREE, _ADR, _PROJ, _WAREN, _EUDR and _CERT types. The filter
        ' branch differs only by setting bolIsFilter.
        Select Case GridType
            Case "TO_FILTER", "SIN_FILTER"
                bolIsFilter = True
                Where = String.Format("( T_JALVEVIA_FELDER.TYP like '%{0}%') ", Replace(Jalvevia, "'", "''"))

            Case Else
                Where = String.Format("( T_JALVEVIA_FELDER.TYP like '%{0}%') ", Replace(Jalvevia, "'", "''"))
        End Select
        ' One row per field definition. IS_PROJECT, IS_WAREN, IS_EUDR and IS_CERT are exact TYP
        ' matches on the code plus a suffix. FIELD_TAG appends the address type id to _ADR types,
        ' so TYP X_ADR with address 3 gives X_ADR3. FIELD_SORT orders the groups: base 0, _FREE 1,
        ' _ADR address id + 1, _WAREN 96, _EUDR 97, _CERT 98. Anything else gets 99 and the
        ' caption the project grids use.
        gcJALVEVIA.DataSource = DorlaVex.C_Data.Table(String.Format("SELECT T_JALVEVIA_FELDER.ID,T_JALVEVIA_FELDER.TYP, " &
"CASE WHEN T_JALVEVIA_FELDER.TYP = '{0}_PROJ' THEN 1 ELSE 0 END IS_PROJECT  , " &
"CASE WHEN T_JALVEVIA_FELDER.TYP = '{0}_WAREN' THEN 1 ELSE 0 END IS_WAREN  , " &
"CASE WHEN T_JALVEVIA_FELDER.TYP = '{0}_EUDR' THEN 1 ELSE 0 END IS_EUDR  , " &
"CASE WHEN T_JALVEVIA_FELDER.TYP = '{0}_CERT' THEN 1 ELSE 0 END IS_CERT  , " &
"FIELD_TAG = CASE WHEN  T_JALVEVIA_FELDER.TYP ='{0}_ADR' and  A.ID IS NOT NULL then T_JALVEVIA_FELDER.TYP +  convert(varchar(5),A.ID) else T_JALVEVIA_FELDER.TYP end, " &
" FIELD_GR = CASE WHEN T_JALVEVIA_FELDER.TYP ='{0}' then '" & Replace(strTyp, "'", "''") & "' " &
vbTab & "when T_JALVEVIA_FELDER.TYP ='{0}_FREE' then '" & Replace(strTyp, "'", "''") & " " & "Frei" & "' " &
vbTab & "when T_JALVEVIA_FELDER.TYP ='{0}_ADR' and  A.ID IS NOT NULL then A.LANG   " &
" when T_JALVEVIA_FELDER.TYP ='{0}_WAREN'" & vbTab & "then '" & Replace(ColString("2697"), "'", "''") & "' " &
"   when T_JALVEVIA_FELDER.TYP ='{0}_EUDR'" & vbTab & "then '" & Replace(ColString("5265"), "'", "''") & "' " &
"   when T_JALVEVIA_FELDER.TYP ='{0}_CERT'" & vbTab & "then '" & Replace(ColString("2196"), "'", "''") & "' " &
vbTab & "else '" & Replace(ColString("2804"), "'", "''") & "' end, " &
" FIELD_SORT = CASE WHEN T_JALVEVIA_FELDER.TYP ='{0}' then 0 " &
" when T_JALVEVIA_FELDER.TYP ='{0}_FREE'" & vbTab & " then 1 " &
" when T_JALVEVIA_FELDER.TYP ='{0}_ADR' and  A.ID IS NOT NULL then A.ID + 1" & vbTab &
" when T_JALVEVIA_FELDER.TYP ='{0}_WAREN'" & vbTab & "then 96 " &
" when T_JALVEVIA_FELDER.TYP ='{0}_EUDR'" & vbTab & "then 97 " &
" when T_JALVEVIA_FELDER.TYP ='{0}_CERT'" & vbTab & "then 98 " &
"  else    99 end,  " &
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
" LEFT JOIN JALVEVIA_APP_KONFIG ON ISNULL(JALVEVIA_APP_KONFIG.IST_FILTER,0) = " & If(bolIsFilter, "1", "0") & " AND JALVEVIA_APP_KONFIG.ID_T_JALVEVIA_FELDER =T_JALVEVIA_FELDER.ID AND  JALVEVIA_APP_KONFIG.ID_JALVEVIA_APP_KONFIG_KOPF = 0" & KopfId &
" WHERE " & Where &
"  ORDER BY   FIELD_SORT ,T_JALVEVIA_FELDER.ID ", Replace(Jalvevia, "'", "''")))


        ' Creates the grid columns from the new data source now, so the loop below can find them
        ' by field name.
        gcJALVEVIA.ForceInitialize()

        gvJALVEVIA.OptionsSelection.EnableAppearanceFocusedCell = False
        With gvJALVEVIA

            For c As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(c).FieldName
                    Case "FIELD_GR"
                        .Columns(c).Caption = ColString("1761")
                        .Columns(c).Visible = False
                        ' Grouping by FIELD_GR while sorting groups by FIELD_SORT keeps the groups
                        ' in the numeric order from the query instead of alphabetical caption
                        ' order.
                        .Columns(c).GroupIndex = 0
                        .Columns(c).SortOrder = ColumnSortOrder.Ascending
                        .Columns(c).FieldNameSortGroup = "FIELD_SORT"
                    Case "FIELD_SORT"
                        .Columns(c).Visible = False
                        .Columns(c).SortOrder = ColumnSortOrder.Ascending
                    Case "ID"
                        .Columns(c).Visible = False
                        .Columns(c).Caption = "ID"
                        .Columns(c).OptionsColumn.AllowFocus = False
                        .Columns(c).OptionsColumn.TabStop = False
                    Case "IS_DETAIL"
                        .Columns(c).Caption = ColString("2747")
                        ' Filter mode also removes these columns from the customization form, so
                        ' they cannot be shown from there.
                        .Columns(c).Visible = Not bolIsFilter
                        .Columns(c).OptionsColumn.ShowInCustomizationForm = Not bolIsFilter
                    Case "IS_OVERVIEW"
                        .Columns(c).Caption = ColString("2748")
                    Case "IS_MAP_TOOLTIP"
                        .Columns(c).Caption = ColString("3303")
                        .Columns(c).Visible = Jalvevia = SoltaRo.JalveviaType.Transport.JALVEVIA_Kode And Not bolIsFilter
                        .Columns(c).OptionsColumn.ShowInCustomizationForm = Jalvevia = SoltaRo.JalveviaType.Transport.JALVEVIA_Kode And Not bolIsFilter
                    Case "JALVEVIA_FIELD"
                        .Columns(c).Caption = ColString("1275")
                        .Columns(c).OptionsColumn.AllowFocus = False
                        .Columns(c).OptionsColumn.TabStop = False
                        C_GridDX.ColumnDisabled(.Columns(c))
                    Case "BEZEICHNUNG"
                        .Columns(c).Caption = ColString("2741")
                        .Columns(c).ColumnEdit = C_GridDX.FormatColText(200)
                    Case "DATATYPE" ' andere farbe und qmark bei fehler
                        .Columns(c).Caption = ColString("2740")
                        .Columns(c).ColumnEdit = C_GridDX.FormatColText(50)

                    Case "READONLY"
                        .Columns(c).Caption = ColString("2742")
                        .Columns(c).Visible = Not bolIsFilter
                        .Columns(c).OptionsColumn.ShowInCustomizationForm = Not bolIsFilter
                    Case "MANDATORY_STATUS"
                        .Columns(c).Caption = ColString("2698")
                        .Columns(c).Visible = Not bolIsFilter
                        .Columns(c).OptionsColumn.ShowInCustomizationForm = Not bolIsFilter
                        ' The choices are a leading '*' row plus each allowed status id as text,
                        ' ordered by LDNR. The '*' row has a NULL LDNR, and SQL Server sorts NULL
                        ' first in ascending order, so it stays at index 0. The editor's check
                        ' logic relies on that position.
                        Dim strSql As String = "select m.ID,m.Status from ( SELECT '*' AS ID, '*' as [Status] , null LDNR  " &
                            "UNION ALL select convert(nvarchar(10), T_JALVEVIA_STATUS.ID), convert(nvarchar(10),T_JALVEVIA_STATUS.ID) , T_JALVEVIA_STATUS.LDNR  from T_JALVEVIA_STATUS where UNZULASSIG =0  ) m order by m.LDNR "
                        .Columns(c).ColumnEdit = setColumnEditor(strSql, gvJALVEVIA)
                    Case "BARCODE"
                        .Columns(c).Caption = ColString("4281")
                        .Columns(c).Visible = Not bolIsFilter
                        .Columns(c).OptionsColumn.ShowInCustomizationForm = Not bolIsFilter
                    Case "USER_EDIT"
                        .Columns(c).Caption = ColString("2745")
                    Case "DEFAULT_VALUE"
                        .Columns(c).Caption = ColString("3301")
                        ' A text cell with a button that opens a larger memo input box.
                        .Columns(c).ColumnEdit = FormatColTextBtn(250, "DEFAULT_VALUE")
                    Case "SQL_VALUE"
                        .Columns(c).Caption = ColString("745")
                        .Columns(c).ColumnEdit = C_GridDX.FormatColText(50)
                    Case "VALUE_DISPLAY"
                        .Columns(c).Caption = ColString("4135")
                        .Columns(c).ColumnEdit = C_GridDX.FormatColText(50)
                    Case "SQL"
                        .Columns(c).Caption = ColString("2746")
                        .Columns(c).OptionsColumn.AllowFocus = False
                        .Columns(c).OptionsColumn.TabStop = False
                        C_GridDX.ColumnReadOnly(.Columns(c))

                    ' Any column not named above stays hidden and out of the customization form.
                    ' That includes TYP, IS_PROJECT, FIELD_TAG and the ROWNUMBER and ZEILENUMBRUCH
                    ' columns.
                    Case Else : .Columns(c).Visible = False : .Columns(c).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        ' Expands the group row with handle -1, the first group row of the view.
        If gvJALVEVIA.GroupCount > 0 Then gvJALVEVIA.ExpandGroupRow(-1)
    End Sub
    ''' <summary>
    ''' Builds a button editor for one field: the default buttons are replaced by a single Down
    ''' button. Its click opens an input box with a memo editor, filled with the cell text and
    ''' limited to MaxLength. A non-Nothing result is written back; cancelling returns Nothing and
    ''' leaves the cell unchanged.
    ''' </summary>
    Private Function FormatColTextBtn(MaxLength As Integer, strFieldName As String) As RepositoryItemButtonEdit
        Dim editor As New RepositoryItemButtonEdit() With {
           .MaxLength = MaxLength
       }
        editor.Buttons.Clear()
        Dim JoButton As EditorButton = New EditorButton(ButtonPredefines.Down)
        AddHandler JoButton.Click, Sub()
                                       ' The click acts only when the focused column is this field
                                       ' and a data row is focused. CloseEditor then commits any
                                       ' text typed inline, so the box starts from it.
                                       If gvJALVEVIA.FocusedColumn IsNot Nothing AndAlso
                                          gvJALVEVIA.FocusedColumn.FieldName = strFieldName AndAlso
                                          gvJALVEVIA.FocusedRowHandle >= 0 Then
                                           ' Edit-Fenster öffnen  

                                           gvJALVEVIA.CloseEditor()
                                           ' An empty cell (DBNull) reads as an empty string here.
                                           Dim val As String = gvJALVEVIA.GetRowCellValue(gvJALVEVIA.FocusedRowHandle, strFieldName).ToString
                                           Dim memoEdit As New MemoEdit()
                                           memoEdit.Properties.MaxLength = MaxLength
                                           Dim box As New DevExpress.XtraEditors.XtraInputBoxArgs() With
                                                                           {
                                                                           .Prompt = ColString("1276")}
                                           box.Caption = gvJALVEVIA.FocusedColumn.Caption
                                           box.Editor = (memoEdit)
                                           box.Editor.Name = "EDITCONTROL"
                                           box.DefaultButtonIndex = 0
                                           box.DefaultResponse = val
                                           Dim result As Object = XtraInputBox.Show(box)
                                           If result IsNot Nothing Then
                                               gvJALVEVIA.SetRowCellValue(gvJALVEVIA.FocusedRowHandle, strFieldName, result)
                                           End If
                                       End If
                                   End Sub
        editor.Buttons.Add(JoButton)
        Return editor
    End Function
    ''' <summary>
    ''' A True argument makes the main grid and the SQL box read-only and passes True to every
    ''' present sub-grid's EnableButtons; False reverses both. Editable also gates CellValueChanged,
    ''' the SQL checks and AllowEditColumn_SQL, so those are skipped while Value is True.
    ''' </summary>
    Public Sub EnableButtons(Value As Boolean)
        gvJALVEVIA.OptionsBehavior.Editable = Not Value
        If ucFieldDetail IsNot Nothing Then ucFieldDetail.EnableButtons(Value)
        ucFieldOverview.EnableButtons(Value)
        ucrSQL.ValueEnabled = Not Value
        If ExistProject Then
            ucFieldProjDetail.EnableButtons(Value)
            ucFieldProjOverview.EnableButtons(Value)
        End If
        If ExistWaren Then
            ucFieldWarenDetail.EnableButtons(Value)
            ucFieldWarenOverview.EnableButtons(Value)
        End If
        If ExistEudr Then
            ucFieldEudrDetail.EnableButtons(Value)
            ucFieldEudrOverview.EnableButtons(Value)
        End If
        If ExistCert Then
            ucFieldCertDetail.EnableButtons(Value)
            ucFieldCertOverview.EnableButtons(Value)
        End If
        ucFieldMapTooltip?.EnableButtons(Value)
    End Sub

    ''' <summary>
    ''' Returns a semicolon list of rows with IS_DETAIL or IS_OVERVIEW set. Each entry is the id, d,
    ''' the detail flag, o and the overview flag: ID 7 in detail only gives 7d1o0, and adding ID 12
    ''' in both gives 7d1o0;12d1o1. The find filter is cleared and DoEvents lets the grid apply
    ''' that, so rows hidden by a search are included. Rows set only for the map tooltip are left
    ''' out.
    ''' </summary>
    Public Function GetModelFields() As String
        gvJALVEVIA.ClearFindFilter()
        gvJALVEVIA.FindFilterText = ""
        Application.DoEvents()
        Dim ModelFields As String = ""
        For c As Integer = 0 To gvJALVEVIA.DataRowCount - 1
            ' A handle whose DataRow is Nothing is skipped.
            Dim rowHandle As Integer = gvJALVEVIA.GetRowHandle(c)
            If gvJALVEVIA.GetDataRow(rowHandle) Is Nothing Then Continue For
            If CBool(gvJALVEVIA.GetRowCellValue(rowHandle, "IS_DETAIL")) Or CBool(gvJALVEVIA.GetRowCellValue(rowHandle, "IS_OVERVIEW")) Then
                ModelFields = ModelFields + If(ModelFields = "", "", ";") & gvJALVEVIA.GetRowCellValue(rowHandle, "ID").ToString & "d" & If(gvJALVEVIA.GetRowCellValue(rowHandle, "IS_DETAIL"), "1", "0") & "o" & If(gvJALVEVIA.GetRowCellValue(rowHandle, "IS_OVERVIEW"), "1", "0")
            End If
        Next
        Return ModelFields
    End Function


    ''' <summary>
    ''' Builds one SELECT fragment per field row. The columns are ID, ID_KOPF, DATATYPE,
    ''' BEZEICHNUNG, READONLY, MANDATORY_STATUS, BARCODE, USER_EDIT, DEFAULT_VALUE, SQL_VALUE,
    ''' VALUE_DISPLAY and SQL. Row number and line break follow for detail, overview and map
    ''' tooltip, then IST_FILTER. ID_KOPF is left as the placeholder {0} in each returned string.
    ''' With bolFilterOnly, only rows checked for overview are returned.
    ''' </summary>
    Public Function GetSqlData(bolFilterOnly As Boolean) As List(Of String)
        Dim SqlString As New List(Of String)
        ' Pending text in the SQL box is copied into the focused row first. Then the open cell
        ' editor and the current row are committed, and column and find filters are cleared, so
        ' the loop sees every row.
        UpdateColumn_SQL()
        gvJALVEVIA.CloseEditor()
        gvJALVEVIA.UpdateCurrentRow()
        gvJALVEVIA.ClearColumnsFilter()
        gvJALVEVIA.FindFilterText = ""
        Application.DoEvents()
        For c As Integer = 0 To gvJALVEVIA.DataRowCount - 1
            Dim rowHandle As Integer = gvJALVEVIA.GetRowHandle(c)
            If gvJALVEVIA.GetDataRow(rowHandle) Is Nothing Then Continue For
            ' A DEFAULT_VALUE containing "select " that fails its silent test run is saved as
            ' NULL; other values are kept.
            Dim IsDefaultSqlValueOk As Boolean = CheckColumn_DefaultValueSQL(rowHandle, False)

            If bolFilterOnly Then
                If Not CBool(If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowHandle, "IS_OVERVIEW")), False, gvJALVEVIA.GetRowCellValue(rowHandle, "IS_OVERVIEW"))) Then Continue For
            End If
            ' The type flags are 0/1 integers from the query, converted to Boolean. They decide
            ' which sub-grid GetSQLRownumber and GetSQLLinebreak ask.
            Dim bolIsProj As Boolean = gvJALVEVIA.GetDataRow(rowHandle)("IS_PROJECT")
            Dim bolIsWaren As Boolean = gvJALVEVIA.GetDataRow(rowHandle)("IS_WAREN")
            Dim bolIsEudr As Boolean = gvJALVEVIA.GetDataRow(rowHandle)("IS_EUDR")
            Dim bolIsCert As Boolean = gvJALVEVIA.GetDataRow(rowHandle)("IS_CERT")
            ' Text values are written as N'...' with single quotes doubled, and an empty cell
            ' becomes NULL. The id is prefixed with 0, so ID 42 becomes 042, still read as 42. A
            ' DBNull READONLY becomes 1, and DBNull BARCODE and USER_EDIT become 0.
            SqlString.Add("SELECT 0" & gvJALVEVIA.GetRowCellValue(rowHandle, "ID").ToString & " ID,{0} ID_KOPF," &
            If(gvJALVEVIA.GetRowCellValue(rowHandle, "DATATYPE").ToString = "", "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowHandle, "DATATYPE").ToString, "'", "''") & "'") & " DATATYPE," &
 If(gvJALVEVIA.GetRowCellValue(rowHandle, "BEZEICHNUNG").ToString = "", "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowHandle, "BEZEICHNUNG").ToString, "'", "''") & "'") & " BEZEICHNUNG," &
  If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowHandle, "READONLY")), "1", If(gvJALVEVIA.GetRowCellValue(rowHandle, "READONLY"), "1", "0")) & " READONLY," &
If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowHandle, "MANDATORY_STATUS")) OrElse gvJALVEVIA.GetRowCellValue(rowHandle, "MANDATORY_STATUS").ToString = "", "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowHandle, "MANDATORY_STATUS").ToString, "'", "''") & "'") & " MANDATORY_STATUS," &
 If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowHandle, "BARCODE")), "0", If(gvJALVEVIA.GetRowCellValue(rowHandle, "BARCODE"), "1", "0")) & " BARCODE," &
  If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowHandle, "USER_EDIT")), "0", If(gvJALVEVIA.GetRowCellValue(rowHandle, "USER_EDIT"), "1", "0")) & " USER_EDIT," &
 If(gvJALVEVIA.GetRowCellValue(rowHandle, "DEFAULT_VALUE").ToString = "" Or Not IsDefaultSqlValueOk, "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowHandle, "DEFAULT_VALUE").ToString, "'", "''") & "'") & " DEFAULT_VALUE," &
  If(gvJALVEVIA.GetRowCellValue(rowHandle, "SQL_VALUE").ToString = "", "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowHandle, "SQL_VALUE").ToString, "'", "''") & "'") & " SQL_VALUE," &
 If(gvJALVEVIA.GetRowCellValue(rowHandle, "VALUE_DISPLAY").ToString = "", "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowHandle, "VALUE_DISPLAY").ToString, "'", "''") & "'") & " VALUE_DISPLAY," &
If(gvJALVEVIA.GetRowCellValue(rowHandle, "SQL").ToString = "", "NULL", "N'" & Replace(gvJALVEVIA.GetRowCellValue(rowHandle, "SQL").ToString, "'", "''") & "'") & " SQL," &
GetSQLRownumber(gvJALVEVIA.GetRowCellValue(rowHandle, "ID").ToString, "DETAIL", bolIsProj, bolIsWaren, bolIsEudr, bolIsCert) & "," &
GetSQLLinebreak(gvJALVEVIA.GetRowCellValue(rowHandle, "ID").ToString, "DETAIL", bolIsProj, bolIsWaren, bolIsEudr, bolIsCert) & "," &
GetSQLRownumber(gvJALVEVIA.GetRowCellValue(rowHandle, "ID").ToString, "OVERVIEW", bolIsProj, bolIsWaren, bolIsEudr, bolIsCert) & "," &
GetSQLLinebreak(gvJALVEVIA.GetRowCellValue(rowHandle, "ID").ToString, "OVERVIEW", bolIsProj, bolIsWaren, bolIsEudr, bolIsCert) & "," &
GetSQLRownumber(gvJALVEVIA.GetRowCellValue(rowHandle, "ID").ToString, "MAP_TOOLTIP", bolIsProj, bolIsWaren, bolIsEudr, bolIsCert) & "," &
GetSQLLinebreak(gvJALVEVIA.GetRowCellValue(rowHandle, "ID").ToString, "MAP_TOOLTIP", bolIsProj, bolIsWaren, bolIsEudr, bolIsCert) & "," &
If(IsFilter, "1", "0") & " IST_FILTER")
        Next
        Return SqlString
    End Function
    ''' <summary>
    ''' Writing the checkbox value into the row while the editor is still open makes
    ''' CellValueChanged fire on the click itself. The sub-grids and listeners therefore update at
    ''' once, not when the cell is left.
    ''' </summary>
    Private Sub gvJALVEVIA_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvJALVEVIA.CellValueChanging
        Select Case e.Column.FieldName
            Case "IS_DETAIL", "IS_OVERVIEW", "IS_MAP_TOOLTIP" : gvJALVEVIA.SetRowCellValue(e.RowHandle, e.Column, CBool(e.Value))

        End Select
    End Sub
    ''' <summary>
    ''' Builds the MANDATORY_STATUS editor: a checked dropdown over the given query, without the
    ''' select-all entry. An Up button sets '*' and a Delete button clears the cell to DBNull, and
    ''' each click commits by closing the editor.
    ''' </summary>
    Private Function setColumnEditor(strSQL As String, gv As GridView) As RepositoryItemCheckedComboBoxEdit
        Dim chk As RepositoryItemCheckedComboBoxEdit = C_GridDX.FormatCheckedComboboxEdit(C_Data.Table(strSQL))

        chk.SelectAllItemVisible = False
        Dim GlyphButton = New EditorButton(ButtonPredefines.Delete)
        Dim ronlyButton = New EditorButton(ButtonPredefines.Up)

        chk.Buttons.Add(ronlyButton)
        chk.Buttons.Add(GlyphButton)
        ' Button-Klick-Ereignis  
        AddHandler GlyphButton.Click, Sub()

                                          If gv.FocusedRowHandle >= 0 Then
                                              gv.SetRowCellValue(gv.FocusedRowHandle, "MANDATORY_STATUS", DBNull.Value)
                                              gv.CloseEditor()
                                          End If
                                      End Sub
        AddHandler ronlyButton.Click, Sub()
                                          If gv.FocusedRowHandle >= 0 Then
                                              gv.SetRowCellValue(gv.FocusedRowHandle, "MANDATORY_STATUS", "*")
                                              gv.CloseEditor()
                                          End If

                                      End Sub
        ' IsSelectAll guards the ItemCheck handler against re-entry, since changing CheckState
        ' inside it raises ItemCheck again. hookedForms records popup forms already wired. Popup
        ' fires on every opening, so a form seen before is skipped instead of collecting another
        ' set of handlers.
        Dim IsSelectAll As Boolean = False
        Dim hookedForms As New HashSet(Of Object)
        AddHandler chk.Popup, Sub(s As Object, e As EventArgs)
                                  Dim editor As CheckedPopupContainerForm = TryCast(TryCast(s, IPopupControl).PopupWindow, CheckedPopupContainerForm)
                                  Dim checkedListBox = TryCast(editor.ActiveControl, DevExpress.XtraEditors.CheckedListBoxControl)
                                  If Not hookedForms.Add(editor) Then Return
                                  ' Delete in the open list unchecks every item. When the last
                                  ' checked item is cleared, the ItemCheck rule below checks the
                                  ' first item again.
                                  AddHandler editor.KeyDown, Sub(s1 As Object, e1 As KeyEventArgs)
                                                                 If e1.KeyCode = Keys.Delete Then
                                                                     For Each itm As CheckedListBoxItem In checkedListBox.Items
                                                                         itm.CheckState = CheckState.Unchecked
                                                                     Next
                                                                     e1.Handled = True
                                                                 End If
                                                             End Sub
                                  If checkedListBox IsNot Nothing Then
                                      ' Keeps the first item ('*') exclusive. If nothing is left
                                      ' checked, it is checked again; if it was just checked, all
                                      ' other checked items are unchecked; any other change
                                      ' unchecks it. Example: with '*' checked, checking status 3
                                      ' leaves only 3. Checking '*' again clears 3. With only 3
                                      ' checked, unchecking it leaves nothing, so '*' comes back.
                                      AddHandler checkedListBox.ItemCheck, Sub(sItem, eItem)
                                                                               If IsSelectAll Then Return
                                                                               IsSelectAll = True
                                                                               Dim clb = TryCast(sItem, DevExpress.XtraEditors.CheckedListBoxControl)
                                                                               If clb.CheckedItemsCount = 0 Then
                                                                                   clb.Items(0).CheckState = CheckState.Checked
                                                                               Else
                                                                                   If eItem.Index = 0 AndAlso eItem.State = CheckState.Checked Then
                                                                                       Dim itmToSet = New List(Of CheckedListBoxItem)
                                                                                       ' Items to uncheck are collected first, so
                                                                                       ' CheckedIndices is not changed while it is being
                                                                                       ' enumerated.
                                                                                       For Each i As Integer In clb.CheckedIndices
                                                                                           If i <> 0 Then itmToSet.Add(clb.Items(i))
                                                                                       Next
                                                                                       For Each itm As CheckedListBoxItem In itmToSet
                                                                                           clb.Items(itm.Value).CheckState = CheckState.Unchecked
                                                                                       Next
                                                                                   Else
                                                                                       clb.Items(0).CheckState = CheckState.Unchecked
                                                                                   End If
                                                                               End If
                                                                               IsSelectAll = False
                                                                           End Sub
                                  End If
                              End Sub
        Return chk

    End Function


    ''' <summary>
    ''' When quick hiding of columns is off, Clear Sorting is disabled in the column header menu.
    ''' The FIELD_SORT order set in RefreshGrid therefore cannot be removed from there.
    ''' </summary>
    Private Sub gvJALVEVIA_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvJALVEVIA.PopupMenuShowing
        Dim gridView = TryCast(sender, GridView)
        If gridView.OptionsCustomization.AllowQuickHideColumns = False AndAlso e.MenuType = GridMenuType.Column Then
            Dim columnMenu = CType(e.Menu, GridViewColumnMenu)
            For i As Integer = 0 To columnMenu.Items.Count - 1
                If columnMenu.Items(i).Tag = GridStringId.MenuColumnClearSorting Then
                    columnMenu.Items(i).Enabled = False
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Asks the sub-grid that owns this field for its row number in the given target. A row typed
    ''' as project, Waren, EUDR or certificate goes to that pair when it exists; otherwise it falls
    ''' through to the main detail or overview grid. Returns the value with its column alias, e.g.
    ''' "3 ROWNUMBER_DETAIL", or "NULL ROWNUMBER_OVERVIEW" when no grid was asked or the grid
    ''' returned -1. The caller's FieldId string is converted to Integer on entry.
    ''' </summary>
    Private Function GetSQLRownumber(FieldId As Integer, strTyp As String, isProj As Boolean, isWaren As Boolean, isEudr As Boolean, isCert As Boolean) As String
        Dim Rownumber As Integer = -1
        Select Case strTyp
            Case "DETAIL"
                If isProj And ExistProject Then Rownumber = ucFieldProjDetail.GetRownumber(FieldId) : Exit Select
                If isWaren And ExistWaren Then Rownumber = ucFieldWarenDetail.GetRownumber(FieldId) : Exit Select
                If isEudr And ExistEudr Then Rownumber = ucFieldEudrDetail.GetRownumber(FieldId) : Exit Select
                If isCert And ExistCert Then Rownumber = ucFieldCertDetail.GetRownumber(FieldId) : Exit Select
                ' Without a detail grid, Rownumber stays -1 and the result is NULL.
                If ucFieldDetail Is Nothing Then Exit Select
                Rownumber = ucFieldDetail.GetRownumber(FieldId)
            Case "OVERVIEW"
                If isProj And ExistProject Then Rownumber = ucFieldProjOverview.GetRownumber(FieldId) : Exit Select
                If isWaren And ExistWaren Then Rownumber = ucFieldWarenOverview.GetRownumber(FieldId) : Exit Select
                If isEudr And ExistEudr Then Rownumber = ucFieldEudrOverview.GetRownumber(FieldId) : Exit Select
                If isCert And ExistCert Then Rownumber = ucFieldCertOverview.GetRownumber(FieldId) : Exit Select
                Rownumber = ucFieldOverview.GetRownumber(FieldId)
            Case "MAP_TOOLTIP"
                If ucFieldMapTooltip Is Nothing Then Exit Select
                Rownumber = ucFieldMapTooltip.GetRownumber(FieldId)
        End Select
        Return If(Rownumber = -1, "NULL", Rownumber) & " " & "ROWNUMBER_" & strTyp
    End Function

    ''' <summary>
    ''' Same routing as GetSQLRownumber, but a missing value becomes 1 instead of NULL, e.g. "1
    ''' ZEILENUMBRUCH_MAP_TOOLTIP" when no map grid exists.
    ''' </summary>
    Private Function GetSQLLinebreak(FieldId As Integer, strTyp As String, isProj As Boolean, isWaren As Boolean, isEudr As Boolean, isCert As Boolean) As String
        Dim Linebreak As Integer = -1
        Select Case strTyp
            Case "DETAIL"
                If isProj And ExistProject Then Linebreak = ucFieldProjDetail.GetLinebreak(FieldId) : Exit Select
                If isWaren And ExistWaren Then Linebreak = ucFieldWarenDetail.GetLinebreak(FieldId) : Exit Select
                If isEudr And ExistEudr Then Linebreak = ucFieldEudrDetail.GetLinebreak(FieldId) : Exit Select
                If isCert And ExistCert Then Linebreak = ucFieldCertDetail.GetLinebreak(FieldId) : Exit Select
                If ucFieldDetail Is Nothing Then Exit Select
                Linebreak = ucFieldDetail.GetLinebreak(FieldId)
            Case "OVERVIEW"
                If isProj And ExistProject Then Linebreak = ucFieldProjOverview.GetLinebreak(FieldId) : Exit Select
                If isWaren And ExistWaren Then Linebreak = ucFieldWarenOverview.GetLinebreak(FieldId) : Exit Select
                If isEudr And ExistEudr Then Linebreak = ucFieldEudrOverview.GetLinebreak(FieldId) : Exit Select
                If isCert And ExistCert Then Linebreak = ucFieldCertOverview.GetLinebreak(FieldId) : Exit Select
                Linebreak = ucFieldOverview.GetLinebreak(FieldId)
            Case "MAP_TOOLTIP"
                If ucFieldMapTooltip Is Nothing Then Exit Select
                Linebreak = ucFieldMapTooltip.GetLinebreak(FieldId)
        End Select
        Return If(Linebreak = -1, "1", Linebreak) & " " & "ZEILENUMBRUCH_" & strTyp
    End Function


    ''' <summary>
    ''' Checks the focused row and shows a message on failure; with no data row focused it passes.
    ''' Used by BeforeLeaveRow.
    ''' </summary>
    Private Function CheckColumn_DefaultValueSQL() As Boolean
        If gvJALVEVIA.FocusedRowHandle >= 0 Then
            Return CheckColumn_DefaultValueSQL(gvJALVEVIA.FocusedRowHandle, True)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Test-runs a DEFAULT_VALUE containing "select " (any case) after SpecialStrUpd rewrites it.
    ''' The run happens inside a transaction rolled back on success and on failure, so nothing it
    ''' does is kept. Returns False only when execution throws. Values without "select ", negative
    ''' handles and a read-only grid pass. The match needs a space after select, so a line break
    ''' right after the keyword is not tested.
    ''' </summary>
    Private Function CheckColumn_DefaultValueSQL(rowHandle As Integer, showMsg As Boolean) As Boolean
        If Not gvJALVEVIA.OptionsBehavior.Editable Then Return True
        If rowHandle >= 0 Then
            Dim strVal = gvJALVEVIA.GetRowCellValue(rowHandle, "DEFAULT_VALUE").ToString
            If strVal <> "" AndAlso strVal.ToLower.Contains("select ") Then
                ' check sql 
                Dim c_Edit As New C_LogistikAppConfig
                C_Data.BeginTransaction()
                Try
                    C_Data.Table(c_Edit.SpecialStrUpd(strVal))
                    C_Data.Rollback()
                Catch ex As Exception
                    C_Data.Rollback()
                    If showMsg Then C_MssgBox.ucMssgBox("DEFAULT_VALUE: Invalid SQL:" & vbCrLf & ex.Message, ucMssgBoxTyp.Err, "", "")
                    Return False
                End Try
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Blocks SQL editing when the grid is read-only, no data row is focused, or the row is a Waren
    ''' field with one of the four names below. The ucrSQL focus handlers use this to send focus
    ''' back to the grid.
    ''' </summary>
    Private Function AllowEditColumn_SQL() As Boolean
        If Not gvJALVEVIA.OptionsBehavior.Editable Then Return False
        If gvJALVEVIA.FocusedRowHandle < 0 Then Return False
        ' not allow edit datafield
        Dim bolIsWaren As Boolean = gvJALVEVIA.GetRowCellValue(gvJALVEVIA.FocusedRowHandle, "IS_WAREN")
        Dim strFieldName As String = gvJALVEVIA.GetRowCellValue(gvJALVEVIA.FocusedRowHandle, "JALVEVIA_FIELD").ToString
        If bolIsWaren Then
            If strFieldName = "PositionNumber" OrElse
        strFieldName = "ArticleDescription" OrElse
        strFieldName = "ArtikelID" OrElse
        strFieldName = "QuantityUnit" Then
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Validates the text in ucrSQL by running it after SpecialStrUpd in a rolled-back transaction;
    ''' only on success is it written to the focused row's SQL cell. When the run throws, it shows a
    ''' message and returns False. An empty box, a read-only grid or no focused row returns True
    ''' without touching the cell, so emptying the box does not clear the cell.
    ''' </summary>
    Private Function UpdateColumn_SQL() As Boolean
        Dim bErr As Boolean = True
        If gvJALVEVIA.OptionsBehavior.Editable AndAlso
            gvJALVEVIA.FocusedRowHandle >= 0 AndAlso
            ucrSQL.Value <> "" Then
            Dim c_Edit As New C_LogistikAppConfig
            C_Data.BeginTransaction()
            Try
                C_Data.Table(c_Edit.SpecialStrUpd(ucrSQL.Value))
                C_Data.Rollback()
                gvJALVEVIA.SetRowCellValue(gvJALVEVIA.FocusedRowHandle, "SQL", ucrSQL.Value)
            Catch ex As Exception
                C_Data.Rollback()
                bErr = False
                C_MssgBox.ucMssgBox("Invalid SQL:" & vbCrLf & ex.Message, ucMssgBoxTyp.Stop, "", "")
            End Try

        End If
        Return bErr
    End Function

    ''' <summary>
    ''' Loads the newly focused row's SQL into ucrSQL, or clears the box when no data row is
    ''' focused. BeforeLeaveRow runs first and has already stored the box text into the row being
    ''' left.
    ''' </summary>
    Private Sub gvJALVEVIA_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvJALVEVIA.FocusedRowChanged
        Dim Row As DataRow = gvJALVEVIA.GetDataRow(gvJALVEVIA.FocusedRowHandle)
        If gvJALVEVIA.FocusedRowHandle < 0 Then
            ucrSQL.Value = ""
        Else
            ucrSQL.Value = Row("SQL").ToString
        End If
        Row = Nothing
    End Sub

    ''' <summary>
    ''' Focus stays on the current row while the SQL box text or its DEFAULT_VALUE query fails its
    ''' test run. UpdateColumn_SQL is evaluated first, and AndAlso skips the default-value check
    ''' when it fails.
    ''' </summary>
    Private Sub gvJALVEVIA_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvJALVEVIA.BeforeLeaveRow
        e.Allow = UpdateColumn_SQL() AndAlso CheckColumn_DefaultValueSQL()
    End Sub

    ''' <summary>
    ''' Handles the main grid, whatever its name suggests. BEZEICHNUNG edits are copied to the main
    ''' detail and overview grids only. A checkbox change raises FieldSelection, then adds or
    ''' removes the row in the one sub-grid that owns its type, checking project, Waren, EUDR and
    ''' certificate in that order before falling back to the main grid. Nothing happens while the
    ''' grid is read-only.
    ''' </summary>
    Private Sub gvWaren_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvJALVEVIA.CellValueChanged
        If Not gvJALVEVIA.OptionsBehavior.Editable Then Return
        Select Case e.Column.FieldName
            Case "BEZEICHNUNG"
                If ucFieldDetail IsNot Nothing Then ucFieldDetail.ChangeValue(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"), e.Column.FieldName, e.Value)
                ucFieldOverview.ChangeValue(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"), e.Column.FieldName, e.Value)
            Case "IS_DETAIL"
                FieldSelection(CBool(e.Value), e.RowHandle)
                If CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_PROJECT")) And ExistProject Then
                    ' e.Value is the new checkbox state: True adds the whole DataRow, False
                    ' removes by ID.
                    If e.Value Then ucFieldProjDetail.AddField(gvJALVEVIA.GetDataRow(e.RowHandle)) Else ucFieldProjDetail.RemoveField(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"))
                ElseIf CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_WAREN")) And ExistWaren Then
                    If e.Value Then ucFieldWarenDetail.AddField(gvJALVEVIA.GetDataRow(e.RowHandle)) Else ucFieldWarenDetail.RemoveField(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"))
                ElseIf CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_EUDR")) And ExistEudr Then
                    If e.Value Then ucFieldEudrDetail.AddField(gvJALVEVIA.GetDataRow(e.RowHandle)) Else ucFieldEudrDetail.RemoveField(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"))
                ElseIf CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_CERT")) And ExistCert Then
                    If e.Value Then ucFieldCertDetail.AddField(gvJALVEVIA.GetDataRow(e.RowHandle)) Else ucFieldCertDetail.RemoveField(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"))
                Else
                    ' Without a detail grid the event has already been raised and there is nothing
                    ' else to update.
                    If ucFieldDetail Is Nothing Then Return
                    If e.Value Then ucFieldDetail.AddField(gvJALVEVIA.GetDataRow(e.RowHandle)) Else ucFieldDetail.RemoveField(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"))
                End If
            Case "IS_OVERVIEW"
                FieldSelection(CBool(e.Value), e.RowHandle)
                If CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_PROJECT")) And ExistProject Then
                    If e.Value Then ucFieldProjOverview.AddField(gvJALVEVIA.GetDataRow(e.RowHandle)) Else ucFieldProjOverview.RemoveField(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"))
                ElseIf CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_WAREN")) And ExistWaren Then
                    If e.Value Then ucFieldWarenOverview.AddField(gvJALVEVIA.GetDataRow(e.RowHandle)) Else ucFieldWarenOverview.RemoveField(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"))
                ElseIf CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_EUDR")) And ExistEudr Then
                    If e.Value Then ucFieldEudrOverview.AddField(gvJALVEVIA.GetDataRow(e.RowHandle)) Else ucFieldEudrOverview.RemoveField(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"))
                ElseIf CBool(gvJALVEVIA.GetDataRow(e.RowHandle)("IS_CERT")) And ExistCert Then
                    If e.Value Then ucFieldCertOverview.AddField(gvJALVEVIA.GetDataRow(e.RowHandle)) Else ucFieldCertOverview.RemoveField(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"))
                Else
                    If e.Value Then ucFieldOverview.AddField(gvJALVEVIA.GetDataRow(e.RowHandle)) Else ucFieldOverview.RemoveField(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"))

                End If
            Case "IS_MAP_TOOLTIP"
                FieldSelection(CBool(e.Value), e.RowHandle)
                If ucFieldMapTooltip IsNot Nothing Then
                    If e.Value Then ucFieldMapTooltip.AddField(gvJALVEVIA.GetDataRow(e.RowHandle)) Else ucFieldMapTooltip.RemoveField(gvJALVEVIA.GetDataRow(e.RowHandle)("ID"))
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Raises OnFieldSelectionChanged for one row. An add is always raised. A removal is raised
    ''' only when none of IS_DETAIL, IS_OVERVIEW and IS_MAP_TOOLTIP is still set, so unchecking
    ''' detail while overview stays checked raises nothing. Called from CellValueChanged, the row
    ''' already holds the new value.
    ''' </summary>
    Private Sub FieldSelection(pAdd As Boolean, pRowHandle As Integer)
        If pRowHandle < 0 Then Return
        Dim Row As DataRow = gvJALVEVIA.GetDataRow(pRowHandle)
        If Row Is Nothing Then Return

        Dim lstCol As New List(Of String) From {"IS_DETAIL", "IS_OVERVIEW", "IS_MAP_TOOLTIP"}
        Dim pModulName As String = Jalvevia
        Dim pModulQuelle As String = Row("FIELD_TAG").ToString
        Dim pField As String = Row("JALVEVIA_FIELD").ToString
        Dim pCaption As String = Row("BEZEICHNUNG").ToString
        If pAdd = False Then
            For i As Integer = 0 To lstCol.Count - 1
                If Row.Table.Columns.Contains(lstCol(i)) AndAlso CBool(Row(lstCol(i))) Then Exit Sub
            Next
        End If
        RaiseEvent OnFieldSelectionChanged(pAdd, pModulName, pModulQuelle, pField, pCaption)

    End Sub
    ''' <summary>
    ''' Replays an add event for every row with any of the three flags set, so a listener can
    ''' rebuild its list of used fields; DBNull flags count as unchecked. Unlike GetModelFields it
    ''' clears no filters, so rows hidden by an active find or column filter are not visited.
    ''' </summary>
    Public Sub GetUsedStringsStrings()
        For c As Integer = 0 To gvJALVEVIA.DataRowCount - 1
            Dim rowHandle As Integer = gvJALVEVIA.GetRowHandle(c)
            If gvJALVEVIA.GetDataRow(rowHandle) Is Nothing Then Continue For
            Dim bolOverview As Boolean = If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowHandle, "IS_OVERVIEW")), False, gvJALVEVIA.GetRowCellValue(rowHandle, "IS_OVERVIEW"))
            Dim bolDetail As Boolean = If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowHandle, "IS_DETAIL")), False, gvJALVEVIA.GetRowCellValue(rowHandle, "IS_DETAIL"))
            Dim bolMap As Boolean = If(IsDBNull(gvJALVEVIA.GetRowCellValue(rowHandle, "IS_MAP_TOOLTIP")), False, gvJALVEVIA.GetRowCellValue(rowHandle, "IS_MAP_TOOLTIP"))
            If bolOverview Or bolDetail Or bolMap Then
                Dim Row As DataRow = gvJALVEVIA.GetDataRow(rowHandle)
                Dim pModulName As String = Jalvevia
                Dim pModulQuelle As String = Row("FIELD_TAG").ToString
                Dim pField As String = Row("JALVEVIA_FIELD").ToString
                Dim pCaption As String = Row("BEZEICHNUNG").ToString
                RaiseEvent OnFieldSelectionChanged(True, pModulName, pModulQuelle, pField, pCaption)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the DATATYPE cell's error marker on each paint, then shows a warning when
    ''' CheckDatatype rejects the text. DBNull gives an empty string and is flagged too.
    ''' </summary>
    Private Sub gvJALVEVIA_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvJALVEVIA.CustomDrawCell
        Select Case e.Column.FieldName
            Case "DATATYPE"
                C_GridDX.ErrorCell(e, ErrorType.Default, "")
                If Not e.CellValue Is Nothing AndAlso Not CheckDatatype(e.CellValue.ToString) Then
                    C_GridDX.ErrorCell(e, ErrorType.Warning, "Bitte prüfen Datentyp ")
                End If
        End Select
    End Sub
    ''' <summary>
    ''' A case-insensitive substring test that passes if the text contains varchar, dd.mm.yyyy,
    ''' hhmmss, numeric, int or bit. So nvarchar(50), bigint and tinyint pass, while datetime, date
    ''' and decimal(10,2) are flagged.
    ''' </summary>
    Private Function CheckDatatype(strValue As String) As Boolean
        Dim bErr As Boolean = True
        If Not strValue.ToLower.Contains("varchar") AndAlso
        Not strValue.ToLower.Contains("DD.MM.YYYY".ToLower) AndAlso
        Not strValue.ToLower.Contains("HHMMSS".ToLower) AndAlso
        Not strValue.ToLower.Contains("numeric") AndAlso
        Not strValue.ToLower.Contains("int") AndAlso
        Not strValue.ToLower.Contains("bit") Then
            bErr = False
        End If

        Return bErr
    End Function
    ''' <summary>
    ''' Stops at the first row with an empty DATATYPE. Data row handles run from 0 to
    ''' DataRowCount - 1, so rows in collapsed groups are checked too.
    ''' </summary>
    Public Function ValidGrid() As Boolean
        ' CloseEditor commits an open cell edit, so a DATATYPE typed but not yet left is included
        ' in the check.
        Dim validRows As Boolean = True
        gvJALVEVIA.CloseEditor()
        For rowIndex As Integer = 0 To gvJALVEVIA.DataRowCount - 1
            Dim validRow As Boolean = ValidDataRow(rowIndex)
            If Not validRow Then validRows = validRow : Exit For
        Next
        Return validRows
    End Function

    ''' <summary>
    ''' Treats rowIndex as a row handle, and only DATATYPE is checked. A Nothing, DBNull or empty
    ''' value marks the whole column with an error caption and fails the row.
    ''' </summary>
    Private Function ValidDataRow(rowIndex As Integer) As Boolean
        Dim validRow As Boolean = True
        For c As Integer = 0 To gvJALVEVIA.Columns.Count - 1
            Select Case gvJALVEVIA.Columns(c).FieldName
                Case "DATATYPE"
                    If gvJALVEVIA.GetRowCellValue(rowIndex, gvJALVEVIA.Columns(c).FieldName) Is Nothing OrElse gvJALVEVIA.GetRowCellValue(rowIndex, gvJALVEVIA.Columns(c).FieldName).ToString = "" Then
                        gvJALVEVIA.SetColumnError(gvJALVEVIA.Columns(c), ColString("2698"))
                        validRow = False
                        Exit For
                    End If
            End Select
        Next
        Return validRow
    End Function

    ''' <summary>
    ''' NoAction suppresses the grid's default error dialog when ValidateRow fails. The row stays
    ''' invalid and focus stays on it, with the column error from ValidDataRow as the only sign.
    ''' </summary>
    Private Sub gvJALVEVIA_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles gvJALVEVIA.InvalidRowException
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub gvJALVEVIA_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles gvJALVEVIA.ValidateRow
        e.Valid = ValidDataRow(e.RowHandle)
    End Sub
    ''' <summary>
    ''' For the SQL column, runs the entered text as is, without SpecialStrUpd, in a rolled-back
    ''' transaction. If it throws, the edit is rejected with the error message; empty text is
    ''' accepted.
    ''' </summary>
    Private Sub gvJALVEVIA_ValidatingEditor(sender As Object, e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gvJALVEVIA.ValidatingEditor
        If TryCast(sender, GridView).FocusedColumn.FieldName = "SQL" Then
            If Not e.Value Is Nothing AndAlso e.Value.ToString <> "" Then
                C_Data.BeginTransaction()
                Try
                    C_Data.Table(e.Value.ToString)
                    C_Data.Rollback()
                    e.Valid = True
                Catch ex As Exception
                    C_Data.Rollback()
                    e.ErrorText = "Invalid SQL:" & ex.Message
                    e.Valid = False
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' LostFocus and Leave both store the box text, so leaving the box by mouse or keyboard copies
    ''' it into the focused row. A failed test run shows a message but cannot keep focus in the box.
    ''' </summary>
    Private Sub ucrSQL_LostFocus(sender As Object, e As EventArgs) Handles ucrSQL.LostFocus
        UpdateColumn_SQL()
    End Sub

    Private Sub ucrSQL_Leave(sender As Object, e As EventArgs) Handles ucrSQL.Leave
        UpdateColumn_SQL()
    End Sub

    ''' <summary>
    ''' When editing is not allowed, focus is pushed back to the grid control and then its view, so
    ''' the SQL box cannot be typed into.
    ''' </summary>
    Private Sub ucrSQL_GotFocus(sender As Object, e As EventArgs) Handles ucrSQL.GotFocus
        '  allow Edit (Waren-position)?
        If Not AllowEditColumn_SQL() Then
            gcJALVEVIA.Focus()
            gvJALVEVIA.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Runs the same check on Enter, so both activation paths are covered.
    ''' </summary>
    Private Sub ucrSQL_Enter(sender As Object, e As EventArgs) Handles ucrSQL.Enter
        '  allow Edit (Waren-position)?
        If Not AllowEditColumn_SQL() Then
            gcJALVEVIA.Focus()
            gvJALVEVIA.Focus()
        End If
    End Sub
End Class
