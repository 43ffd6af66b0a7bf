' Builds, edits and saves ANLIEFERBESTAETIGUNG records through a DevExpress grid that is bound to
' an in-memory DataTable (dtDC). Run must be called first. It loads the localized captions and
' messages, reads the pickup-address prefill type and creates the empty table schema.
' RefreshAlieferbestatig then binds the table and sets up the captions and lookups.
' CreateAnlieferbestatig cuts the open quantity of a BM or VM source into rows of at most the
' transport quantity, and CustomPrefillDatasource lets a stored procedure overwrite row values.
' RecalculateRestMenge tallies the remaining quantity per source whenever MENGE changes.
' ValidateDC checks required cells and delivery windows, and SaveDC then inserts each row with a
' unique number, geo data and a custom check, and finally empties the table.
Imports DorlaVex
Imports DorlaVex.C_Data
Imports LanviVo
Imports CalbeTra
Imports WfpLocCore
Imports GalleZa
Imports WfpNGgen
Imports CalneRio

Public Class ucGridDCAssitent
    ''' <summary>
    ''' Read once in the constructor from the default look and feel. RefreshAlieferbestatig takes
    ''' the disabled-control colour from it to grey out the read-only number columns.
    ''' </summary>
    Private ReadOnly currentSkin As DevExpress.Skins.Skin
    ''' <summary>
    ''' Rebuilt from scratch by RecalculateRestMenge, with one entry per VM or BM source found in
    ''' dtDC. Each entry holds the quantity used in the grid and the quantity that is still left.
    ''' </summary>
    Private lActualData As List(Of BririvoAssistentData)
    ''' <summary>
    ''' Source key passed to Run. It selects branches in FillFromBereitstellung ('BM_WERK'),
    ''' FillFromVertrag ('IST_KUNDE') and SaveDC, and it is sent to both custom stored procedures.
    ''' </summary>
    Private AssistentFrom As String
    ''' <summary>
    ''' Single store of rows between creation, prefill, validation and save.
    ''' Anlieferbestatig_DataTable defines its columns, most of them untyped strings, and
    ''' RecalculateRestMenge relies on those types when it reads them with Field(Of String).
    ''' </summary>
    Private dtDC As DataTable
    ''' <summary>
    ''' Set to True in SaveDC once a record has been written and never reset in this class, so
    ''' IsChanged stays True for the rest of the control's life.
    ''' </summary>
    Private bolChange As Boolean
    ''' <summary>
    ''' Decides whether a row's pickup address is copied from its supplier; only the value 3 does
    ''' this, both in FillFromVertrag and when the supplier cell changes. The constructor's 3 holds
    ''' only until Run reads the configured value.
    ''' </summary>
    Private prefillAbholadresse_JALVEVIA_Typ As Integer

    ''' <summary>
    ''' Gives every field a usable default so the properties can be read before Run. dtDC starts as
    ''' a table without columns until Run builds its schema.
    ''' </summary>
    Sub New()
        currentSkin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
        lActualData = New List(Of BririvoAssistentData)
        AssistentFrom = ""
        dtDC = New DataTable
        bolChange = False
        prefillAbholadresse_JALVEVIA_Typ = 3
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Message texts added once by Run. GetMeldung reads from it and falls back to the raw code
    ''' when Run has not been called.
    ''' </summary>
    Private ReadOnly dMsgList As New Dictionary(Of String, String)
    ''' <summary>
    ''' Localized captions keyed by the string IDs requested in Run. It stays Nothing until Run, so
    ''' every method that reads ColString.Item needs Run to have been called first.
    ''' </summary>
    Private ColString As Collection = Nothing

    ''' <summary>
    ''' Must run exactly once before the grid is used. A second call would add the same keys to
    ''' dMsgList again, which Dictionary.Add rejects with an exception. It also replaces dtDC with a
    ''' fresh empty table, which discards any rows already present.
    ''' </summary>
    Public Sub Run(ByVal _strAssistentFrom As String)
        AssistentFrom = _strAssistentFrom
        ' Requests, in one call, all caption IDs that this class later reads through
        ' ColString.Item. A new caption needs its ID added to this list.
        ColString = C_Loc.LoadColString(0, "1000,1003,1004,1006,1007,1008,1009,1010,6,91,157,205,223,311,214,215,222,254,573,576,857,997,1277,1460,2192,2194,2213,487,495,2200," &
                                           " 2211,2199,2201,2205,2209,2206,2207,2179,2264,2269,2197,2196,2198,2252,2203,2202,2204,2229,2230," &
                                            " 2191,2270,2243,2287,2214,2703,5204,511", "")

        ' The appended ' {0}' turns the FE-GL-10 text into a format string, which
        ' gvTransAuft_CustomDrawCell fills with the caption of the empty column.
        dMsgList.Add("FE-GL-10", C_Loc.MeldungText("FE-GL-10") & " {0}")
        dMsgList.Add("FE-LG-03", C_Loc.MeldungText("FE-LG-03"))
        dMsgList.Add("IN-G1-05", C_Loc.MeldungText("IN-G1-05"))
        ' Replaces the constructor default of 3. The value read here controls pickup-address
        ' prefilling in FillFromVertrag and gvTransAuft_CellValueChanged.
        prefillAbholadresse_JALVEVIA_Typ = C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ()

        ' Creates only the empty schema. Nothing is bound to the grid yet; that happens in
        ' RefreshAlieferbestatig.
        Anlieferbestatig_DataTable()

    End Sub
    ''' <summary>
    ''' The null check makes the call harmless when the view has no ID_T_ME column. StoreFormatRules
    ''' puts conditional formatting rules, which the user adds through the column menu, into the
    ''' saved layout.
    ''' </summary>
    Public Sub OnLoading()
        If Not gvDC.Columns("ID_T_ME") Is Nothing Then
            gvDC.Columns("ID_T_ME").Visible = True
        End If
        gvDC.OptionsMenu.ShowConditionalFormattingItem = True
        gvDC.OptionsLayout.StoreFormatRules = True
        gvDC.OptionsView.ShowFooter = True

    End Sub
    ''' <summary>
    ''' Default True: CopyRowValues then only fills empty target cells and keeps the values the user
    ''' has already entered.
    ''' </summary>
    Private _onlyNullValues As Boolean = True
    ''' <summary>
    ''' Hidden from designer serialization, so a value set at design time is not written into the
    ''' generated initialisation code. The same applies to the other properties marked this way.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ReplaceOnlyNullValues() As Boolean
        Get
            Return _onlyNullValues
        End Get
        Set(value As Boolean)
            _onlyNullValues = value
        End Set
    End Property

    Public ReadOnly Property IsChanged As Boolean
        Get
            Return bolChange
        End Get
    End Property
    Public ReadOnly Property Grid() As DevExpress.XtraGrid.GridControl
        Get
            Grid = Me.gcDC
        End Get
    End Property
    Public ReadOnly Property GridView() As DevExpress.XtraGrid.Views.Grid.GridView
        Get
            GridView = Me.gvDC
        End Get
    End Property
    ''' <summary>
    ''' Replacing the table here does not rebind the grid; RefreshAlieferbestatig assigns dtDC as
    ''' DataSource again. A replacement table needs the columns that RecalculateRestMenge and SaveDC
    ''' read, such as TYP, MENGE, ID_VERTRAG_MENGEN and ID_BEREITSMELDUNG.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property datatableDC() As DataTable
        Get
            datatableDC = dtDC
        End Get
        Set(value As DataTable)
            dtDC = value
        End Set
    End Property
    ''' <summary>
    ''' True both for a missing table and for a table without rows, so callers need no separate null
    ''' check.
    ''' </summary>
    Public ReadOnly Property IsEmpty() As Boolean
        Get
            If dtDC Is Nothing Then Return True
            If dtDC.Rows.Count = 0 Then Return True
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Looks the code up in dMsgList. An unknown code, or any code asked for before Run, comes back
    ''' unchanged; for example, 'FE-GL-10' is returned instead of its text.
    ''' </summary>
    Private Function GetMeldung(ByVal KOD As String) As String
        Dim _text As String = Nothing
        If dMsgList.TryGetValue(KOD, _text) Then
            Return _text
        Else
            Return KOD
        End If
    End Function
    ''' <summary>
    ''' Control-wide delivery window set by the host. When present, it replaces the source record's
    ''' date in every new row through GetDatumVon and GetDatumBis. A set DatumLieferVon also
    ''' switches off the delivery-window check in ValidateDC.
    ''' </summary>
    Private _datumLieferVon As Date?
    Private _datumLieferBis As Date?
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property DatumLieferVon() As Date?
        Get
            Return _datumLieferVon
        End Get
        Set(value As Date?)
            _datumLieferVon = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property DatumLieferBis() As Date?
        Get
            Return _datumLieferBis
        End Get
        Set(value As Date?)
            _datumLieferBis = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the source date unless DatumLieferVon is set. Priority traced for a row's start:
    ''' source date D1 with DatumLieferVon D2 gives D2; a DatumLieferVon in BririvoAssistentData
    ''' then overwrites D2 in the Fill methods.
    ''' </summary>
    Private Function GetDatumVon(ByVal defDatum As Object) As Object
        If Not DatumLieferVon.HasValue Then Return defDatum
        Return DatumLieferVon
    End Function
    ''' <summary>
    ''' Same rule for the end date, but it reads the backing field directly instead of the property.
    ''' </summary>
    Private Function GetDatumBis(ByVal defDatum As Object) As Object
        If Not _datumLieferBis.HasValue Then Return defDatum
        Return _datumLieferBis
    End Function

    ''' <summary>
    ''' Columns added without a type are String columns, so ID values assigned as integers in the
    ''' Fill methods are stored as text. Only MENGE (Decimal) and the two dates (DateTime) are
    ''' typed. The column names are the keys that SaveDC and CustomPrefillDatasource read, and they
    ''' decide which grid columns RefreshAlieferbestatig configures.
    ''' </summary>
    Private Sub Anlieferbestatig_DataTable()
        dtDC = New DataTable
        dtDC.Columns.Add("GUID")
        dtDC.Columns.Add("TYP")
        dtDC.Columns.Add("NUMMER")
        dtDC.Columns.Add("NUMBER_")
        dtDC.Columns.Add("ID_BEREITSMELDUNG")
        dtDC.Columns.Add("BEREITSMELDUNG_NR")
        dtDC.Columns.Add("ID_VERTRAG_KOPF")
        dtDC.Columns.Add("ID_VERTRAG_MENGEN")
        dtDC.Columns.Add("VERTRAG_NR")
        dtDC.Columns.Add("MENGE", GetType(Decimal))
        dtDC.Columns.Add("ID_T_ME")
        dtDC.Columns.Add("ID_T_TRANSPORTMITTEL")
        dtDC.Columns.Add("ID_T_HOLZART")
        dtDC.Columns.Add("ID_T_GKL")
        dtDC.Columns.Add("ID_T_HOLZSORTE")
        dtDC.Columns.Add("ID_ADR_TRANSPORTER")
        dtDC.Columns.Add("ID_ADR_LIEFERANT")
        dtDC.Columns.Add("ID_ADR_ABHOLADRESSE")
        dtDC.Columns.Add("ID_ADR_LIEFERUNG")
        dtDC.Columns.Add("DATUM_VON", GetType(DateTime))
        dtDC.Columns.Add("DATUM_BIS", GetType(DateTime))
        dtDC.Columns.Add("ID_ADR_EINKAUFER")
        dtDC.Columns.Add("ID_ADR_LOGISTIKKOORDINATOR")
        dtDC.Columns.Add("ID_ADR_KUNDE")
        dtDC.Columns.Add("ID_ACL_ORG")
        dtDC.Columns.Add("BEMERKUNG")
        dtDC.Columns.Add("BEMERKUNG_INTERN")
        dtDC.Columns.Add("IST_LOGISTIKKOORDINATOR")
        dtDC.Columns.Add("LATITUDE")
        dtDC.Columns.Add("LONGITUDE")
        dtDC.Columns.Add("SRID")
    End Sub
    ''' <summary>
    ''' Calls the custom prefill procedure once per row, passing all current row values. It then
    ''' copies back into that row every column of the first result row whose name also exists in
    ''' dtDC. Other result columns are ignored, and an empty result leaves the row unchanged.
    ''' </summary>
    Public Sub CustomPrefillDatasource()
        If dtDC Is Nothing Then Return
        For ii As Integer = 0 To dtDC.Rows.Count - 1
            Dim _row As DataRow = dtDC.Rows(ii)
            Dim dtData As DataTable = Nothing
            Try
                ' Empty MENGE, LATITUDE, LONGITUDE and SRID values are passed as an empty string.
                ' IST_LOGISTIKKOORDINATOR is passed as 1 or 0, with DBNull counted as 0, and
                ' DBNull dates are passed as Nothing.
                dtData = Table("cust_wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_PLANUNG_ASSISTENT_PREFILL", {
                                ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
                                ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL),
                                ParBindNVarCh("pAssistentSource", 50, AssistentFrom),
                                ParBindNVarCh("pAssistentTyp", 50, "DC"),
                                ParBindInt32("DATA_ID_BEREITSMELDUNG", _row.Item("ID_BEREITSMELDUNG")),
                                ParBindInt32("DATA_ID_VERTRAG_KOPF", _row.Item("ID_VERTRAG_KOPF")),
                                ParBindInt32("DATA_ID_VERTRAG_MENGEN", _row.Item("ID_VERTRAG_MENGEN")),
                                 ParBindInt32("DATA_ID_T_ME", _row.Item("ID_T_ME")),
                                 ParBindDec("DATA_MENGE", 15, 3, If(_row.Item("MENGE").ToString <> "", _row.Item("MENGE"), "")),
                                 ParBindInt32("DATA_ID_T_TRANSPORTMITTEL", _row.Item("ID_T_TRANSPORTMITTEL")),
                                 ParBindInt32("DATA_ID_T_HOLZART", _row.Item("ID_T_HOLZART")),
                                 ParBindInt32("DATA_ID_T_GKL", _row.Item("ID_T_GKL")),
                                 ParBindInt32("DATA_ID_T_HOLZSORTE", _row.Item("ID_T_HOLZSORTE")),
                                 ParBindInt32("DATA_ID_ADR_TRANSPORTER", _row.Item("ID_ADR_TRANSPORTER")),
                                 ParBindInt32("DATA_ID_ADR_LIEFERANT", _row.Item("ID_ADR_LIEFERANT")),
                                 ParBindInt32("DATA_ID_ADR_ABHOLADRESSE", _row.Item("ID_ADR_ABHOLADRESSE")),
                                 ParBindInt32("DATA_ID_ADR_LIEFERUNG", _row.Item("ID_ADR_LIEFERUNG")),
                                 ParBindInt32("DATA_ID_ADR_EINKAUFER", _row.Item("ID_ADR_EINKAUFER")),
                                 ParBindInt32("DATA_ID_ADR_LOGISTIKKOORDINATOR", _row.Item("ID_ADR_LOGISTIKKOORDINATOR")),
                                 ParBindInt32("DATA_ID_ADR_KUNDE", _row.Item("ID_ADR_KUNDE")),
                                 ParBindInt32("DATA_IST_LOGISTIKKOORDINATOR", If(Not IsDBNull(_row.Item("IST_LOGISTIKKOORDINATOR")), If(CBool(_row.Item("IST_LOGISTIKKOORDINATOR")) = True, 1, 0), 0)),
                                            ParBindDateTime("DATA_DATUM_VON", If(Not IsDBNull(_row.Item("DATUM_VON")), _row.Item("DATUM_VON"), Nothing)),
                                            ParBindDateTime("DATA_DATUM_BIS", If(Not IsDBNull(_row.Item("DATUM_BIS")), _row.Item("DATUM_BIS"), Nothing)),
                                            ParBindInt32("DATA_ID_ACL_ORG", _row.Item("ID_ACL_ORG")),
                                            ParBindNVarCh("DATA_BEMERKUNG", 500, _row.Item("BEMERKUNG").ToString),
                                            ParBindDec("DATA_LATITUDE", 18, 8, If(_row.Item("LATITUDE").ToString <> "", _row.Item("LATITUDE"), "")),
                                            ParBindDec("DATA_LONGITUDE", 18, 8, If(_row.Item("LONGITUDE").ToString <> "", _row.Item("LONGITUDE"), "")),
                                            ParBindDec("DATA_SRID", 10, 0, If(_row.Item("SRID").ToString <> "", _row.Item("SRID"), ""))
                                })
            Catch rowEx As Exception
                ' On the first failure the error is shown once and Exit For stops the loop. Rows
                ' before it keep their prefilled values, while this row and all later rows stay
                ' unchanged.
                C_MssgBox.Meldung("FE-G1-14{" & vbNewLine & "SQL Cust Stored procedure [cust_wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_PLANUNG_ASSISTENT_PREFILL]" & vbNewLine & rowEx.Message & "}", LanviVo.ucMssgBoxTyp.FehlerOK)
                Exit For
            End Try

            ' Besides a failed call, which has already left the loop, this check also covers a
            ' result that has no rows.
            If dtData IsNot Nothing AndAlso dtData.Rows.Count > 0 Then
                For ir As Integer = 0 To dtDC.Columns.Count - 1
                    Dim colName As String = dtDC.Columns(ir).ColumnName
                    If dtData.Columns.Contains(colName) Then
                        ' Only the first result row counts. For example, a result with the columns
                        ' MENGE and BEMERKUNG overwrites just those two cells of this row.
                        _row.Item(colName) = dtData.Rows(0).Item(colName)
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Binds dtDC to the grid and configures each grid column by field name: a caption from
    ''' ColString, an editor or lookup list for ID columns, and read-only greyed cells for the
    ''' number columns. Case Else hides every field name not listed, which covers GUID, TYP, the
    ''' hidden IDs and the geo columns. Lookup lists are queried anew on each call. The method ends
    ''' with RecalculateRestMenge so the remaining quantities match the bound rows.
    ''' </summary>
    Public Sub RefreshAlieferbestatig()

        'Datasource 
        gcDC.DataSource = dtDC
        gvDC.OptionsBehavior.Editable = True

        Dim _sql As String

        With gvDC
            For ii As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(ii).FieldName
                    Case "NUMMER"
                        .Columns(ii).Caption = ColString.Item("2192") ' ("Nr.")
                        .Columns(ii).OptionsColumn.AllowEdit = False
                        .Columns(ii).OptionsColumn.AllowFocus = False
                        ' NUMMER, BEREITSMELDUNG_NR and VERTRAG_NR can be neither edited nor
                        ' focused. AllowChangeColumn also refuses them, because AllowEdit is
                        ' False.
                        .Columns(ii).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "BEREITSMELDUNG_NR"
                        .Columns(ii).Caption = ColString.Item("2191")
                        .Columns(ii).OptionsColumn.AllowEdit = False
                        .Columns(ii).OptionsColumn.AllowFocus = False
                        .Columns(ii).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "VERTRAG_NR"
                        .Columns(ii).Caption = ColString.Item("2194") ' ("Vertrag Nr.")
                        .Columns(ii).OptionsColumn.AllowEdit = False
                        .Columns(ii).OptionsColumn.AllowFocus = False
                        .Columns(ii).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Case "MENGE"
                        .Columns(ii).Caption = ColString.Item("2213") '("Menge")
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatColNum("###,###,###,##0.000")
                    Case "ID_T_ME"
                        .Columns(ii).Caption = ColString.Item("511")
                        ' Lookup tables list only entries whose UNZULASSIG is 0 or NULL, in LDNR
                        ' order. The second argument of FormatLookUpEdit names the field shown in
                        ' the cell: KURZ here and LANG for the other T_ tables.
                        _sql = " SELECT T_ME.ID, T_ME.KURZ, T_ME.LANG " &
                              "  FROM T_ME " &
                              " WHERE ISNULL(T_ME.UNZULASSIG, 0) = 0 " &
                              " ORDER BY T_ME.LDNR "
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(Table(_sql), "KURZ")
                        .Columns(ii).Visible = True
                    Case "ID_T_HOLZART"
                        .Columns(ii).Caption = ColString.Item("487") '"Holzart")
                        _sql = " SELECT T_HOLZART.ID, T_HOLZART.KURZ, T_HOLZART.LANG " &
                                     "  FROM T_HOLZART " &
                                     " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 " &
                                     " ORDER BY T_HOLZART.LDNR "
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(Table(_sql), "LANG")
                    Case "ID_T_GKL"
                        .Columns(ii).Caption = ColString.Item("495") '"GKL")
                        _sql = " SELECT T_GKL.ID, T_GKL.KURZ, T_GKL.LANG " &
                               "  FROM T_GKL " &
                               " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 " &
                               " ORDER BY T_GKL.LDNR "
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(Table(_sql), "LANG")
                    Case "ID_T_HOLZSORTE"
                        .Columns(ii).Caption = ColString.Item("2211") '(Werk HS")
                        _sql = " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " &
                              "  FROM T_HOLZSORTE " &
                              " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 " &
                              " ORDER BY T_HOLZSORTE.LDNR "
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(Table(_sql), "LANG")
                    Case "ID_ADR_TRANSPORTER"
                        .Columns(ii).Caption = ColString.Item("2199") ' (Transporter")
                        ' Passing True to ValueData_Address adds a blank first row so the
                        ' transporter can be cleared. The cell shows KURZBEZEICHNUNG, and
                        ' RepositoryCaptionAdr localizes the popup columns.
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(6, True), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(ii).ColumnEdit)
                    Case "ID_ADR_LIEFERANT"
                        .Columns(ii).Caption = ColString.Item("2201")
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(3), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(ii).ColumnEdit)
                    Case "ID_ADR_LIEFERUNG"
                        .Columns(ii).Caption = ColString.Item("2205") ' (Lieferadresse (Werk)")
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(12), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(ii).ColumnEdit)
                    Case "ID_ADR_ABHOLADRESSE"
                        .Columns(ii).Caption = ColString.Item("2703")
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(8, True), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(ii).ColumnEdit)
                    Case "ID_ADR_EINKAUFER"
                        .Columns(ii).Caption = ColString.Item("2200") ' (Käufer")
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(2, False), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(ii).ColumnEdit)
                    Case "DATUM_VON"
                        .Columns(ii).Caption = ColString.Item("2229") '"Datum von")
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatColDateTimePicker
                    Case "DATUM_BIS"
                        .Columns(ii).Caption = ColString.Item("2230") '"Datum bis")
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatColDateTimePicker
                    Case "ID_ADR_LOGISTIKKOORDINATOR"
                        .Columns(ii).Caption = ColString.Item("2203") ' ("Logistikkoordinator")
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(9, False), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(ii).ColumnEdit)
                    ' ID_T_ZERT_ART1, PROZENT, ID_T_ZERT_ART2 and ID_ANLIEFERBESTAETIGUNG are not
                    ' among the columns that Anlieferbestatig_DataTable creates. These cases only
                    ' take effect when a table assigned through datatableDC has such fields.
                    Case "ID_T_ZERT_ART1"
                        .Columns(ii).Caption = ColString.Item("2196")
                        _sql = "SELECT  T_ZERT_ART.ID, T_ZERT_ART.KURZ, T_ZERT_ART.LANG" &
                                              " FROM T_ZERT_ART " &
                                              " WHERE  T_ZERT_ART.UNZULASSIG=0 "
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(Table(_sql))
                    Case "PROZENT"
                        .Columns(ii).Caption = ColString.Item("2252")
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatColNum("#00")
                    Case "ID_T_ZERT_ART2"
                        .Columns(ii).Caption = ColString.Item("2197")
                        _sql = "SELECT  T_ZERT_ART.ID, T_ZERT_ART.KURZ, T_ZERT_ART.LANG" &
                                            " FROM T_ZERT_ART " &
                                            " WHERE  T_ZERT_ART.UNZULASSIG=0 "
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(Table(_sql))
                    Case "ID_ADR_KUNDE"
                        .Columns(ii).Caption = ColString.Item("2198")
                        _sql = "SELECT ADR.ID, ADR.NUMMER + ' / ' + ADR.KURZBEZEICHNUNG AS '" & ColString.Item("2198") & "' " &
                                " FROM ADR" &
                                " WHERE ID IN ( " &
                                    " SELECT ADR.ID FROM ADR " &
                                    " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID" &
                                    " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS" &
                                    " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                                    " WHERE TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP =1 " & C_Selection.ACL("ADR", LanviVo.C_SharedData.ID_ACL) & ")" &
                              "  ORDER BY cast(ADR.NUMMER as numeric)"
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(Table(_sql))
                        ' The customer lookup in effect is the type 1 address list ('Kunde' in
                        ' ValueData_Address). That list carries the ACL filter and the full
                        ' address columns that RepositoryCaptionAdr captions.
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(ValueData_Address(1, False), "KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(ii).ColumnEdit)
                    Case "ID_ACL_ORG"
                        .Columns(ii).Caption = ColString.Item("91") ' (Gruppe")
                        ' Lists the ACL entries returned by SQL_ACL_USER_ALL(False), shown by
                        ' KURZ.
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(CalneRio.C_Uni.SQL_ACL_USER_ALL(False)), "KURZ")
                    Case "BEMERKUNG"
                        .Columns(ii).Caption = ColString.Item("2214")
                        ' Both remark columns allow up to 2000 characters in the grid editor.
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatColText(2000)
                    Case "BEMERKUNG_INTERN"
                        .Columns(ii).Caption = ColString.Item("5204")
                        .Columns(ii).ColumnEdit = JalviVia.C_GridDX.FormatColText(2000)
                    Case "ID_ANLIEFERBESTAETIGUNG"
                        .Columns(ii).Caption = ColString.Item("2270") '"ID Anlieferbestätigung")
                    Case Else
                        .Columns(ii).Visible = False
                End Select
            Next
        End With

        ' Recalculates the quantities so lActualData matches the rows just bound.
        Me.RecalculateRestMenge()

    End Sub
    ''' <summary>
    ''' The shorter overloads default allowNull to False and the extra clause to an empty string.
    ''' </summary>
    Private Function ValueData_Address(ByVal ID_T_JALVEVIA_ADRESS_TYP As String) As DataTable
        Return ValueData_Address(ID_T_JALVEVIA_ADRESS_TYP, False, "")
    End Function
    Private Function ValueData_Address(ByVal ID_T_JALVEVIA_ADRESS_TYP As String, ByVal allowNull As Boolean) As DataTable
        Return ValueData_Address(ID_T_JALVEVIA_ADRESS_TYP, allowNull, "")
    End Function
    ''' <summary>
    ''' Returns each address whose category is mapped to the given JALVEVIA address type, ordered by
    ''' NUMMER. The outer IN subquery yields each address once even when several category joins
    ''' match it. The type is concatenated into the SQL as text, and types 1, 2 and 9 add the ACL
    ''' condition from C_Selection.ACL.
    ''' </summary>
    Private Function ValueData_Address(ByVal ID_T_JALVEVIA_ADRESS_TYP As String, ByVal allowNull As Boolean, ByVal strAddWhere As String) As DataTable
        Dim _sqlWhere As String

        _sqlWhere = " TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP = " & ID_T_JALVEVIA_ADRESS_TYP

        If ID_T_JALVEVIA_ADRESS_TYP = "1" Then      'Kunde
            _sqlWhere = _sqlWhere & C_Selection.ACL("ADR", LanviVo.C_SharedData.ID_ACL)
        ElseIf ID_T_JALVEVIA_ADRESS_TYP = "2" Then      'Einkäufer
            _sqlWhere = _sqlWhere & C_Selection.ACL("ADR", LanviVo.C_SharedData.ID_ACL)
        ElseIf ID_T_JALVEVIA_ADRESS_TYP = "9" Then       'Logistikkoordinator
            ' Type 9 also accepts any address flagged IST_LOGISTIKKOORDINATOR. The parentheses
            ' group both alternatives, so the condition appended by C_Selection.ACL combines with
            ' the whole OR rather than only its second half.
            _sqlWhere = "( " & _sqlWhere & " OR  ISNULL(ADR.IST_LOGISTIKKOORDINATOR,0) = 1 ) " & C_Selection.ACL("ADR", LanviVo.C_SharedData.ID_ACL)
        End If

        Dim dt As DataTable = DorlaVex.C_Data.Table(" SELECT ADR.ID, ADR.NUMMER,ADR.KURZBEZEICHNUNG, LEFT(ADR.FIRMA,100) FIRMA, ADR.NAME,ADR.VORNAME,ADR.STRASSE,ADR.PLZ,ADR.ORT " &
                                             " FROM ADR " &
                                             " WHERE ADR.ID IN ( " &
                                                " SELECT ADR.ID FROM ADR " &
                                                " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID" &
                                                " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS" &
                                                " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                                                " WHERE " & _sqlWhere & ")" &
                                            " ORDER BY cast(ADR.NUMMER as numeric) " &
                                             If(strAddWhere = "", "", strAddWhere))

        ' Inserting an empty row at index 0 gives the lookup a blank first entry, so a cell can be
        ' set back to empty; ValueData_Address(8, True) does this for the pickup address, for
        ' example.
        If allowNull Then
            Dim newRow As DataRow = dt.NewRow
            dt.Rows.InsertAt(newRow, 0)
        End If
        Return dt
    End Function
    ''' <summary>
    ''' Sets localized captions on the lookup popup's columns by field name. Columns with other
    ''' field names keep their captions, so the method works on any lookup built from
    ''' ValueData_Address.
    ''' </summary>
    Private Sub RepositoryCaptionAdr(ByRef rep As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit)
        Dim CapP As DevExpress.XtraEditors.Controls.LookUpColumnInfo
        For ii As Integer = 0 To rep.Columns.Count - 1
            CapP = rep.Columns(ii)
            Select Case CapP.FieldName
                Case "NUMMER" : CapP.Caption = ColString.Item("1000") '  "Adressnr."
                Case "KURZBEZEICHNUNG" : CapP.Caption = ColString.Item("1003") ' "Kurzname"
                Case "FIRMA" : CapP.Caption = ColString.Item("1004")  '"Firma"
                Case "NAME" : CapP.Caption = ColString.Item("1007")  ' "Name"
                Case "VORNAME" : CapP.Caption = ColString.Item("1006")  '"Vorname"
                Case "STRASSE" : CapP.Caption = ColString.Item("1008")  '"Strasse"
                Case "PLZ" : CapP.Caption = ColString.Item("1009")  ' "Postleitzahl"
                Case "ORT" : CapP.Caption = ColString.Item("1010")  '"Ort"
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Entry point per source line. BM sources are split directly; every other TableSource is
    ''' treated as a contract quantity line whose ID_Kopf is a VERTRAG_MENGEN ID. A zero TranspMenge
    ''' returns at once, because the split loops subtract at most TranspMenge per pass and would
    ''' never reach zero.
    ''' </summary>
    Public Sub CreateAnlieferbestatig(ID_Transportmittel As String, tdata As BririvoAssistentData)
        If tdata.TranspMenge = 0 Then Exit Sub

        If tdata.TableSource = "BM" Then
            FillFromBereitstellung(ID_Transportmittel, tdata)
        Else
            Dim intVM_ID As Integer = 0
            ' Looks up the contract head of that quantity line. When the line is missing, intVM_ID
            ' stays 0 and FillFromVertrag still runs with head 0. The '0' prefix turns an empty or
            ' NULL value into 0 and leaves a value such as 57 as '057', which is 57.
            With Table("SELECT VERTRAG_MENGEN.ID_VERTRAG  " &
                             "  FROM VERTRAG_MENGEN " &
                             " WHERE  ID =" & tdata.ID_Kopf)

                If .Rows.Count > 0 Then
                    intVM_ID = CInt("0" & .Rows(0).Item("ID_VERTRAG").ToString)
                End If

            End With

            FillFromVertrag(ID_Transportmittel, intVM_ID, tdata)

        End If

    End Sub

    ''' <summary>
    ''' Creates the rows for one BM source. The quantity to plan is the smaller of RestMenge and
    ''' CalcMenge, cut into pieces of at most TranspMenge. Each row copies the BM record and then
    ''' applies the overrides from toData. The wait form opens first and is closed on both exit
    ''' paths.
    ''' </summary>
    Private Sub FillFromBereitstellung(ID_Transportmittel As String, toData As BririvoAssistentData)
        Dim ID_Bereitstellung As Integer = toData.ID_Kopf
        Dim BM_menge As Decimal = toData.RestMenge
        Dim transp_menge As Decimal = toData.TranspMenge

        ' Example: RestMenge 50, CalcMenge 70 and TranspMenge 20 give BM_menge 50 and three rows
        ' of 20, 20 and 10. With CalcMenge 30 instead, the rows are 20 and 10.
        If toData.CalcMenge < toData.RestMenge Then
            BM_menge = toData.CalcMenge
        End If

        'Lade Daten 
        ValvaLia.WaitFormDialog.ShowForm(Me.ParentForm, ColString.Item("311"), ColString.Item("205"))


        'Bereitstellung
        Dim dtBM As DataTable

        dtBM = Table("wfp_BRIRIVO_BEREITSMELDUNG_SEL", {
                     ParBindInt32("pID_BEREITSMELDUNG", ID_Bereitstellung)
                     })
        ' No BM record found. The wait form is closed before leaving, otherwise it would stay open
        ' over the parent form.
        If dtBM.Rows.Count = 0 Then
            ValvaLia.WaitFormDialog.CloseForm()
            Exit Sub
        End If

        Dim rowBM As DataRow = dtBM.Rows(0)
        ' Asked once per source. When the supplier itself is flagged IST_LOGISTIKKOORDINATOR,
        ' every row takes the supplier as coordinator, and the flag stored in the row locks that
        ' cell through gvTransAuft_ShowingEditor.
        Dim intLogistikkoordinator As Boolean = CheckAdr_Logistikkoordinateor(CInt("0" & rowBM.Item("ID_ADR_LIEFERANT").ToString))

        'Suche die offene Bereitstellung
        Dim vCount As Integer = 1

        Do While BM_menge > 0
            Dim menge As Decimal

            menge = 0

            ' The last pass takes only the remainder, which is why BM_menge reaches exactly zero
            ' and the loop ends.
            If BM_menge > transp_menge Then
                menge = transp_menge
            Else
                'Nicht genügend Menge für diesen Transportaftrag vorhanden
                menge = BM_menge
            End If

            Dim rowDC As DataRow = dtDC.NewRow

            rowDC.Item("GUID") = System.Guid.NewGuid.ToString
            ' '~' fills NUMMER until saving. SaveDC does not read it and generates the real number
            ' itself.
            rowDC.Item("NUMMER") = "~"
            rowDC.Item("TYP") = "BM"


            rowDC.Item("ID_BEREITSMELDUNG") = ID_Bereitstellung
            rowDC.Item("BEREITSMELDUNG_NR") = rowBM.Item("NUMMER")

            rowDC.Item("ID_VERTRAG_KOPF") = rowBM.Item("ID_VERTRAG_KOPF")
            rowDC.Item("VERTRAG_NR") = rowBM.Item("VERTRAG_KOPF_NUMMER")
            rowDC.Item("ID_T_ME") = rowBM.Item("ID_T_ME")

            rowDC.Item("MENGE") = menge

            rowDC.Item("ID_T_TRANSPORTMITTEL") = CInt("0" & ID_Transportmittel)

            rowDC.Item("DATUM_VON") = GetDatumVon(rowBM.Item("DATUM_VON"))
            rowDC.Item("DATUM_BIS") = GetDatumBis(rowBM.Item("DATUM_BIS"))
            rowDC.Item("ID_ADR_ABHOLADRESSE") = rowBM.Item("ID_ADR_ABHOLADRESSE")
            rowDC.Item("ID_ADR_KUNDE") = rowBM.Item("ID_ADR_KUNDE")
            rowDC.Item("ID_ADR_TRANSPORTER") = rowBM.Item("ID_ADR_TRANSPORTER")
            rowDC.Item("ID_ADR_LIEFERANT") = rowBM.Item("ID_ADR_LIEFERANT")
            ' For the BM_WERK source, the delivery address comes from GetLiefAdr for the sort:
            ' toData.Holzsote_ID if it is set, otherwise the BM record's ID_T_HOLZSORTE. If
            ' GetLiefAdr finds no address (0), or for any other source, the BM record's
            ' ID_ADR_LIEFERUNG is used.
            rowDC.Item("ID_ADR_LIEFERUNG") = If(AssistentFrom = "BM_WERK",
                                                          If(GetLiefAdr(If(toData.Holzsote_ID <> 0, toData.Holzsote_ID, CInt("0" & rowBM.Item("ID_T_HOLZSORTE").ToString))) = 0,
                                                             rowBM.Item("ID_ADR_LIEFERUNG"), GetLiefAdr(If(toData.Holzsote_ID <> 0, toData.Holzsote_ID, CInt("0" & rowBM.Item("ID_T_HOLZSORTE").ToString)))),
                                                          rowBM.Item("ID_ADR_LIEFERUNG"))

            rowDC.Item("ID_ACL_ORG") = rowBM.Item("ID_ACL_ORG")
            rowDC.Item("ID_ADR_EINKAUFER") = rowBM.Item("ID_ADR_EINKAUFER")
            rowDC.Item("ID_ADR_LOGISTIKKOORDINATOR") = If(intLogistikkoordinator = True, rowBM.Item("ID_ADR_LIEFERANT"), rowBM.Item("ID_ADR_LOGISTIKKOORDINATOR"))
            rowDC.Item("LATITUDE") = rowBM.Item("LATITUDE")
            rowDC.Item("LONGITUDE") = rowBM.Item("LONGITUDE")
            rowDC.Item("SRID") = rowBM.Item("SRID")
            rowDC.Item("ID_T_HOLZART") = rowBM.Item("ID_T_HOLZART")
            rowDC.Item("ID_T_GKL") = rowBM.Item("ID_T_GKL")
            rowDC.Item("ID_T_HOLZSORTE") = rowBM.Item("ID_T_HOLZSORTE")

            rowDC.Item("IST_LOGISTIKKOORDINATOR") = intLogistikkoordinator
            ' Overrides from toData are applied last, so they win over the BM record and over the
            ' control's delivery dates. A zero ID or an empty date means no override.
            If toData.AdrTranporter_ID <> 0 Then rowDC.Item("ID_ADR_TRANSPORTER") = toData.AdrTranporter_ID
            If toData.Holzsote_ID <> 0 Then rowDC.Item("ID_T_HOLZSORTE") = toData.Holzsote_ID
            If toData.DatumLieferVon.HasValue Then rowDC.Item("DATUM_VON") = toData.DatumLieferVon
            If toData.DatumLieferBis.HasValue Then rowDC.Item("DATUM_BIS") = toData.DatumLieferBis

            dtDC.Rows.Add(rowDC)

            BM_menge = BM_menge - menge
            vCount = vCount + 1
        Loop

        ValvaLia.WaitFormDialog.CloseForm()
    End Sub
    ''' <summary>
    ''' Returns the ID of the address whose NUMMER equals the NUMMER of the given T_HOLZSORTE entry,
    ''' or 0 when there is none. The '0' written before the ID only prefixes the number, so 12 is
    ''' sent as 012.
    ''' </summary>
    Public Shared Function GetLiefAdr(_idWerkHs As Integer) As Integer
        Dim dt As DataTable = C_Data.Table($"SELECT ADR.ID FROM T_HOLZSORTE INNER JOIN ADR ON ADR.NUMMER = T_HOLZSORTE.NUMMER WHERE T_HOLZSORTE.ID = 0{_idWerkHs} ")
        If dt.Rows.Count > 0 Then
            Return CInt(dt.Rows(0).Item("ID"))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Creates the rows for one contract quantity line; toData.ID_Kopf is the VERTRAG_MENGEN ID and
    ''' ID_VertragKopf is its head. One query gathers the contract data, SELEKTION_NG is reduced to
    ''' single-value IDs, and the planned quantity is cut into TranspMenge pieces as in
    ''' FillFromBereitstellung.
    ''' </summary>
    Private Sub FillFromVertrag(ID_Transportmittel As String, ID_VertragKopf As Integer, toData As BririvoAssistentData)

        Dim ID_VertMengen As Integer = toData.ID_Kopf
        Dim RestMenge As Decimal = toData.RestMenge
        Dim transp_menge As Decimal = toData.TranspMenge

        ' Plans the smaller of RestMenge and CalcMenge, the same rule as for BM sources.
        If toData.CalcMenge < toData.RestMenge Then
            RestMenge = toData.CalcMenge
        End If

        'Lade Daten 
        ValvaLia.WaitFormDialog.ShowForm(Me.ParentForm, ColString.Item("311"), ColString.Item("205"))

        'Vertrag
        'Zuerst die Vertragskopf

        Dim dtVertrag As DataTable = Table(" SELECT " & CInt("0" & ID_Transportmittel) & " ID_T_TRANSPORTMITTEL, " &
                                          " VERTRAG_KOPF.DATUM_LIEFER_VON , VERTRAG_KOPF.DATUM_LIEFER_BIS, " &
                                          " VERTRAG_KOPF.NUMMER , " &
                                          " VERTRAG_MENGEN.SELEKTION_NG, " &
                                          " VERTRAG_MENGEN.ID_T_ME, " &
                                          " ZERT.ID_T_ZERT_ART,  " &
                                          " ADR_EINKAUFER.ID AS ID_ADR_EINKAUFER , " &
                                            If(AssistentFrom = "IST_KUNDE", " ADR_LIEFERANT.ADR_ID", "VERTRAG_KOPF.ID_ADR_KU") & " ID_ADR_LIEFERANT ,  " &
                                            " " & If(AssistentFrom = "IST_KUNDE", "VERTRAG_KOPF.ID_ADR_KU", "ADR_LIEFERADRESSE.ADR_ID") & "  ID_ADR_LIEFERUNG ," &
                                          " ADR_TRANSPORTER.ADR_ID  ID_ADR_TRANSPORTER, " &
                                            If(AssistentFrom = "IST_KUNDE", "ADR_LOGISTIKKOORDINATOR.ADR_ID", " CASE WHEN isnull(ADR_VERTRAG.IST_LOGISTIKKOORDINATOR,0) = 1 THEN VERTRAG_KOPF.ID_ADR_KU  ELSE ADR_LOGISTIKKOORDINATOR.ADR_ID END  ") & " ID_ADR_LOGISTIKKOORDINATOR, " &
                                          " ISNULL(GP.GEO.STY,ISNULL(GP_LAGER.GEO.STY,GP_ADR_ES.GEO.STY)) as LATITUDE, ISNULL(GP.GEO.STX,ISNULL(GP_LAGER.GEO.STX,GP_ADR_ES.GEO.STX)) AS LONGITUDE, ISNULL(GP.GEO.STSrid,ISNULL(GP_LAGER.GEO.STSrid,GP_ADR_ES.GEO.STSrid)) as SRID, " &
                                          " VERTRAG_KOPF.ID_ACL_ORG " &
                                          " FROM  VERTRAG_MENGEN " &
                                          " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_MENGEN.ID_VERTRAG " &
                                          " LEFT JOIN ADR ADR_VERTRAG ON ADR_VERTRAG.ID = VERTRAG_KOPF.ID_ADR_KU  " &
                                          " LEFT JOIN GEO_POSITION GP ON GP.ID = VERTRAG_KOPF.ID_GEO_POSITION_ES" &
                                          " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES" &
                                          " LEFT JOIN GEO_POSITION GP_LAGER ON GP_LAGER.ID = ADR_LAGERPLATZ.ID_GEO_POSITION" &
                                          " LEFT JOIN ADR ADR_ES ON ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES " &
                                          " LEFT JOIN GEO_POSITION GP_ADR_ES ON GP_ADR_ES.ID = ADR_ES.ID_GEO_POSITION" &
                                          " LEFT JOIN ( SELECT TOP 1 " &
                                                         "T_ZERT_ART.ID ID_T_ZERT_ART, VERTRAG_ZERT.ID_VERTRAG_KOPF  " &
                                                         " FROM VERTRAG_ZERT " &
                                                         " LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = VERTRAG_ZERT.ID_ADR_ZERT " &
                                                         " LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " &
                                                         " WHERE VERTRAG_ZERT.ID_VERTRAG_KOPF= " & ID_VertragKopf & " " &
                                                         " AND ISNULL(ADR_ZERT.UNZULASSIG,0) = 0 AND ISNULL(ADR_ZERT.DAT_BIS,GETDATE()) >= GETDATE() " &
                                                     ") ZERT ON ZERT.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID " &
                                          " LEFT JOIN ( SELECT TOP 1 " &
                                                         "ADR.ID  " &
                                                         " FROM ADR WHERE ID IN ( " &
                                                                " SELECT ADR.ID FROM ADR " &
                                                                " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID" &
                                                                " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS" &
                                                                " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                                                                " WHERE TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP =2)" &
                                                            "   ORDER BY CASE WHEN ADR.ID_ACL_ORG = " & LanviVo.C_SharedData.ID_ACL & " THEN  1 " &
                                                            " WHEN ADR.ID_ACL_ORG  IS NULL THEN  0 " &
                                                            "  ELSE -1 END DESC  " &
                                                      "  ) AS ADR_EINKAUFER ON 1=1 " &
                                      "LEFT JOIN ( SELECT TOP 1 " &
                                                    "ADR.ID ADR_ID  " &
                                                    " FROM ADR WHERE ID IN ( " &
                                                                " SELECT ADR.ID FROM ADR " &
                                                                " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID" &
                                                                " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS" &
                                                                " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                                                                " WHERE TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP =9)" &
                                                 " ) " &
                                           " ADR_LOGISTIKKOORDINATOR ON 1=1 " &
                                    " LEFT JOIN ( " &
                                                " SELECT TOP 1 ADR.ID As ADR_ID" &
                                                " FROM VERTRAG_KOPF" &
                                                " LEFT JOIN VERTRAG_KOPF_KV  ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV" &
                                                " LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_ZU ON VERTRAG_KOPF_KV.ID_VERTRAG_KOPF = VERTRAG_KOPF_ZU.ID " &
                                                " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = VERTRAG_KOPF_ZU.ID_T_KAT_ADRESS " &
                                                " LEFT join  T_KAT_ADRESS on T_KAT_ADRESS.ID =   VERTRAG_KOPF_ZU.ID_T_KAT_ADRESS  " &
                                                " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF_ZU.ID_ADR_KU " &
                                                " WHERE VERTRAG_KOPF_ZU.ID_ADR_KU IS NOT NULL AND " &
                                                " VERTRAG_KOPF.ID =0" & ID_VertragKopf & "" &
                                                " AND ISNULL( T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,0) =1 " &
                                                " ) ADR_LIEFERADRESSE ON 1=1 " &
                                    " LEFT JOIN ( " &
                                                " SELECT TOP 1 ADR.ID As ADR_ID" &
                                                " FROM VERTRAG_KOPF" &
                                                " LEFT JOIN VERTRAG_KOPF_KV  ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV" &
                                                " LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_ZU ON VERTRAG_KOPF_KV.ID_VERTRAG_KOPF = VERTRAG_KOPF_ZU.ID " &
                                                " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = VERTRAG_KOPF_ZU.ID_T_KAT_ADRESS " &
                                                " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF_ZU.ID_ADR_KU" &
                                                " WHERE  VERTRAG_KOPF.ID =0" & ID_VertragKopf & " " &
                                                " AND ADR.ID IN ( SELECT ADR_KAT.ID_ADR    FROM ADR_KAT " &
                                                " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS" &
                                                " WHERE ISNULL(T_KAT_ADRESS.IST_WALDBESITZER,0) = 1 ) " &
                                                " )  ADR_LIEFERANT ON 1=1 " &
                                    " LEFT JOIN ( " &
                                                " SELECT TOP 1 ADR.ID As ADR_ID" &
                                                " FROM VERTRAG_KOPF" &
                                                " LEFT JOIN VERTRAG_KOPF_KV  ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV" &
                                                " LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_ZU ON VERTRAG_KOPF_KV.ID_VERTRAG_KOPF = VERTRAG_KOPF_ZU.ID " &
                                                " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = VERTRAG_KOPF_ZU.ID_T_KAT_ADRESS " &
                                                " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF_ZU.ID_ADR_KU" &
                                                " WHERE VERTRAG_KOPF_ZU.ID_ADR_KU IS NOT NULL AND" &
                                                " TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP = 6 AND " &
                                                " VERTRAG_KOPF.ID =0" & ID_VertragKopf &
                                                " )  ADR_TRANSPORTER ON 1=1 " &
                                      " WHERE VERTRAG_MENGEN.ID = 0" & ID_VertMengen
                                          )

        ' An unknown VERTRAG_MENGEN ID gives no row, and the wait form is closed before leaving.
        ' In the result, the buyer is the first type 2 address, preferring the user's own ACL
        ' organisation, then addresses without one, then the rest.
        If dtVertrag.Rows.Count = 0 Then
            ValvaLia.WaitFormDialog.CloseForm()
            Exit Sub
        End If

        ' rowVT is the single result row; the single-row subqueries are attached to it with ON
        ' 1=1. Unless AssistentFrom is 'IST_KUNDE', the supplier is the contract's ID_ADR_KU and
        ' the delivery address is the customer of a linked contract with IST_AUSGANGSRECHNUNG. For
        ' 'IST_KUNDE', the supplier is a linked contract's customer in an IST_WALDBESITZER
        ' category, and the delivery address is ID_ADR_KU. Coordinates come from the contract
        ' position, then the storage place, then the ID_ADR_ES address.
        Dim rowVT As DataRow = dtVertrag.Rows(0)
        ' When the supplier is flagged as coordinator, it replaces the coordinator from the query
        ' in every row.
        Dim intLogistikkoordinator As Boolean = CheckAdr_Logistikkoordinateor(CInt("0" & rowVT.Item("ID_ADR_LIEFERANT").ToString))


        ' SELEKTION_NG holds selection parts separated by ';'. c_vertrag.IsQuickSelection receives
        ' the parts together with the string variables below, and sHOLZART, sHOLZSORTE and sGKL
        ' are read from those variables afterwards.
        Dim s() As String = Split(rowVT.Item("SELEKTION_NG"), ";")
        Dim ID_T_HOLZART As Integer = 0
        Dim ID_T_HOLZSORTE As Integer = 0
        Dim ID_T_GKL As Integer = 0

        Dim sHOLZART As String = ""
        Dim sHOLZSORTE As String = ""
        Dim sGKL As String = ""

        Dim sPROZENT As String = ""
        Dim noPROZENT As String = ""
        Dim sGEO As String = ""
        Dim sZERT_1 As String = ""
        Dim sZERT_2 As String = ""
        Dim sZERT_KUNDE As String = ""
        Dim sMENGE_ME As String = ""

        c_vertrag.IsQuickSelection(s, sHOLZART, sHOLZSORTE, sGKL, sPROZENT, noPROZENT, sGEO, sZERT_1, sZERT_2, sZERT_KUNDE, sMENGE_ME)
        ' Only a single value is resolved to an ID by its KURZ. A comma-separated list, an empty
        ' value or an unknown KURZ leaves the ID at 0, which the rows store as DBNull.
        If sHOLZART <> "" Then
            If InStr(sHOLZART, ",") = 0 Then

                With Table("SELECT ID FROM T_HOLZART WHERE KURZ = '" & Replace(sHOLZART, "'", "''") & "' ")
                    If .Rows.Count > 0 Then
                        ID_T_HOLZART = CInt(.Rows(0).Item(0))
                    End If
                End With

            End If
        End If
        If sHOLZSORTE <> "" Then
            If InStr(sHOLZSORTE, ",") = 0 Then

                With Table("SELECT ID FROM T_HOLZSORTE WHERE KURZ = '" & Replace(sHOLZSORTE, "'", "''") & "' ")
                    If .Rows.Count > 0 Then
                        ID_T_HOLZSORTE = CInt(.Rows(0).Item(0))
                    End If
                End With

            End If
        End If
        If sGKL <> "" Then
            If InStr(sGKL, ",") = 0 Then

                With Table("SELECT ID FROM T_GKL WHERE KURZ = '" & Replace(sGKL, "'", "''") & "' ")
                    If .Rows.Count > 0 Then
                        ID_T_GKL = CInt(.Rows(0).Item(0))
                    End If
                End With

            End If
        End If

        Dim vCount As Integer = 1

        ' Same split as for BM sources. For example, RestMenge 45 with TranspMenge 20 yields rows
        ' of 20, 20 and 5.
        Do While RestMenge > 0
            Dim menge As Decimal

            menge = 0

            If RestMenge > transp_menge Then
                menge = transp_menge
            Else
                'Nicht genügend Menge für diesen Transportaftrag vorhanden
                menge = RestMenge
            End If

            Dim rowDC As DataRow = dtDC.NewRow

            rowDC.Item("GUID") = System.Guid.NewGuid.ToString
            rowDC.Item("NUMMER") = "~"
            rowDC.Item("TYP") = "VM"


            rowDC.Item("ID_VERTRAG_KOPF") = ID_VertragKopf
            rowDC.Item("VERTRAG_NR") = rowVT.Item("NUMMER")
            rowDC.Item("ID_VERTRAG_MENGEN") = ID_VertMengen
            rowDC.Item("ID_T_ME") = rowVT.Item("ID_T_ME")

            rowDC.Item("MENGE") = menge

            rowDC.Item("ID_T_TRANSPORTMITTEL") = rowVT.Item("ID_T_TRANSPORTMITTEL")

            rowDC.Item("DATUM_VON") = GetDatumVon(rowVT.Item("DATUM_LIEFER_VON"))
            rowDC.Item("DATUM_BIS") = GetDatumBis(rowVT.Item("DATUM_LIEFER_BIS"))

            ' ID_ADR_KUNDE takes the same value as ID_ADR_LIEFERUNG, which is the address chosen
            ' by the IST_KUNDE switch in the query.
            rowDC.Item("ID_ADR_KUNDE") = rowVT.Item("ID_ADR_LIEFERUNG")
            rowDC.Item("ID_ADR_TRANSPORTER") = rowVT.Item("ID_ADR_TRANSPORTER")
            rowDC.Item("ID_ADR_LIEFERANT") = rowVT.Item("ID_ADR_LIEFERANT")
            rowDC.Item("ID_ADR_LIEFERUNG") = rowVT.Item("ID_ADR_LIEFERUNG")

            rowDC.Item("ID_ACL_ORG") = rowVT.Item("ID_ACL_ORG")

            ' With prefill type 3 the pickup address equals the supplier; with any other type it
            ' stays empty here.
            If Me.prefillAbholadresse_JALVEVIA_Typ = 3 Then rowDC.Item("ID_ADR_ABHOLADRESSE") = rowDC.Item("ID_ADR_LIEFERANT")

            rowDC.Item("ID_ADR_EINKAUFER") = rowVT.Item("ID_ADR_EINKAUFER")
            rowDC.Item("ID_ADR_LOGISTIKKOORDINATOR") = If(intLogistikkoordinator = True, rowVT.Item("ID_ADR_LIEFERANT"), rowVT.Item("ID_ADR_LOGISTIKKOORDINATOR"))
            rowDC.Item("LATITUDE") = rowVT.Item("LATITUDE")
            rowDC.Item("LONGITUDE") = rowVT.Item("LONGITUDE")
            rowDC.Item("SRID") = rowVT.Item("SRID")
            rowDC.Item("ID_T_HOLZART") = If(ID_T_HOLZART = 0, DBNull.Value, ID_T_HOLZART)
            rowDC.Item("ID_T_GKL") = If(ID_T_GKL = 0, DBNull.Value, ID_T_GKL)
            rowDC.Item("ID_T_HOLZSORTE") = If(ID_T_HOLZSORTE = 0, DBNull.Value, ID_T_HOLZSORTE)

            rowDC.Item("IST_LOGISTIKKOORDINATOR") = intLogistikkoordinator
            If toData.AdrTranporter_ID <> 0 Then rowDC.Item("ID_ADR_TRANSPORTER") = toData.AdrTranporter_ID
            If toData.Holzsote_ID <> 0 Then rowDC.Item("ID_T_HOLZSORTE") = toData.Holzsote_ID
            If toData.DatumLieferVon.HasValue Then rowDC.Item("DATUM_VON") = toData.DatumLieferVon
            If toData.DatumLieferBis.HasValue Then rowDC.Item("DATUM_BIS") = toData.DatumLieferBis

            dtDC.Rows.Add(rowDC)

            RestMenge = RestMenge - menge
            vCount = vCount + 1
        Loop

        ValvaLia.WaitFormDialog.CloseForm()
    End Sub

    ''' <summary>
    ''' Produces a number that no other ANLIEFERBESTAETIGUNG record uses; an empty strNumber first
    ''' gets a new name. With ID_An 0 and a non-empty name, the method returns True at once without
    ''' checking. SaveDC calls it again after the insert with the real ID, and only that call checks
    ''' for duplicates, excluding the record itself.
    ''' </summary>
    Private Function generateNumber(ByVal ID_An As Integer, ByRef strNumber As String, ByRef intNumber As Integer) As Boolean
        ' intNumber is reset on every call, so after SaveDC's second call it is 0 unless a new
        ' name had to be generated in the loop.
        intNumber = 0
        If strNumber = "" Then
            intNumber = 0
            strNumber = C_BririvoAnlieferbestatig.GenerateName(True, intNumber)
        End If
        Dim bolResult As Boolean = True

        Dim dstartTime As DateTime = DateTime.Now
        Dim maxDuration As TimeSpan = TimeSpan.FromSeconds(10)

        'Neuer Eintrag 
        If ID_An = 0 And strNumber <> "" Then Return True

        ' Retries while the number is empty or used by another record. Each retry waits, generates
        ' a new name and, for an existing record, writes NUMMER and NUMBER_ straight to it. After
        ' 10 seconds the loop stops, and the method returns False if the last number was still
        ' taken.
        Do While (bolResult)
            'Prüfen ob Eintrag schon vorhanden
            If strNumber = "" Then
                bolResult = True
            Else
                With Table("SELECT COUNT(T.NUMMER) from ANLIEFERBESTAETIGUNG T where T.ID <> 0" & ID_An & " AND T.NUMMER ='" & Replace(strNumber, "'", "''") & "'")
                    bolResult = .Rows(0).Item(0) > 0
                End With
            End If
            If bolResult Then
                ' The wait in milliseconds equals the user ID up to 1000, and 250 above that: user
                ' 40 waits 40 ms and user 5000 waits 250 ms, so two colliding users retry at
                ' different moments.
                System.Threading.Thread.Sleep(If(LanviVo.C_SharedData.ID_User > 1000, 250, LanviVo.C_SharedData.ID_User))
                strNumber = C_BririvoAnlieferbestatig.GenerateName(True, intNumber)
                If strNumber <> "" AndAlso ID_An > 0 Then C_Layout.ExecuteFormatSQL("ANLIEFERBESTAETIGUNG", "ID", ID_An, {{"NUMMER", strNumber}, {"NUMBER_", intNumber}})
            End If

            If (DateTime.Now - dstartTime) >= maxDuration Then
                Exit Do
            End If

        Loop

        ' True means a free number was found.
        Return Not bolResult

    End Function

    ''' <summary>
    ''' Writes each row of dtDC as a new ANLIEFERBESTAETIGUNG record, in table order, and returns
    ''' True only when every row passed; dtDC is then emptied. An early Return False leaves dtDC
    ''' unchanged, including rows already written by this call, and records saved before the failure
    ''' stay in the database.
    ''' </summary>
    Public Function SaveDC(SendMail As Boolean) As Boolean

        Dim objGenNr As New C_GenNr("ANLIEFERBESTAETIGUNG")
        ' C_GenNr reports whether numbers can be generated for ANLIEFERBESTAETIGUNG. If not,
        ' nothing is saved.
        If Not objGenNr.isPossibleGen Then
            C_MssgBox.Meldung("FE-G1-33{" & ColString.Item("2269") & "}", LanviVo.ucMssgBoxTyp.FehlerOK)
            Return False
        End If

        Dim ID_NEW As Integer
        Dim GUID_NEW As String
        Dim NUMBER_NEW As Integer

        Dim strAnId As String = ""

        'Daten suchen
        ValvaLia.WaitFormDialog.ShowForm(Me.ParentForm, ColString.Item("311"), "Dateninitialisierung...")

        For ii As Integer = 0 To dtDC.Rows.Count - 1

            ValvaLia.WaitFormDialog.SetWaitFormDescription(ColString.Item("2264") & " " & (ii + 1) & "/" & dtDC.Rows.Count)

            NUMBER_NEW = 0
            GUID_NEW = ""
            ID_NEW = 0
            ' The first call only creates a candidate number, because the record does not exist
            ' yet.
            If Not generateNumber(ID_NEW, GUID_NEW, NUMBER_NEW) Then
                C_MssgBox.Meldung("FE-G1-33{" & ColString.Item("2270") & "}", LanviVo.ucMssgBoxTyp.FehlerOK)
                ValvaLia.WaitFormDialog.CloseForm()
                Return False
            End If

            'Neuen Eintrag in der Tabelle Erstellen
            ID_NEW = CInt(Table("wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_INS", {
                                ParBindNVarCh("pNUMMER", 50, GUID_NEW),
                                ParBindInt32("pNUMBER_", NUMBER_NEW),
                                ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL),
                                ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User)
                                }).Rows(0).Item(0))

            ' Now that ID_NEW exists, the number is checked against all other records. If no free
            ' number is found within the time limit, the new record is deleted again before
            ' returning False.
            If Not generateNumber(ID_NEW, GUID_NEW, NUMBER_NEW) Then
                ExecuteSQL("wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_DEL", ParBindInt32("pID", ID_NEW))
                C_MssgBox.Meldung("FE-G1-33{" & ColString.Item("2270") & "}", LanviVo.ucMssgBoxTyp.FehlerOK)
                ValvaLia.WaitFormDialog.CloseForm()
                Return False
            End If

            ' Copies the row's fields onto the new record. MENGE is sent as text with commas
            ' replaced by dots, so 12,5 formatted under a comma culture arrives as 12.5.
            C_Layout.ExecuteFormatSQL("ANLIEFERBESTAETIGUNG", "ID", ID_NEW, {
                                          {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
                                          {"DATUM_ANDERUNG", "GETDATE()"},
                                          {"ID_BEREITSMELDUNG", dtDC.Rows(ii).Item("ID_BEREITSMELDUNG")},
                                          {"MENGE", Replace(dtDC.Rows(ii).Item("MENGE").ToString(), ",", ".")},
                                          {"ID_T_HOLZART", dtDC.Rows(ii).Item("ID_T_HOLZART")},
                                          {"ID_T_GKL", dtDC.Rows(ii).Item("ID_T_GKL")},
                                          {"ID_T_HOLZSORTE", dtDC.Rows(ii).Item("ID_T_HOLZSORTE")},
                                          {"ID_T_ME", dtDC.Rows(ii).Item("ID_T_ME")},
                                          {"ID_ADR_TRANSPORTER", dtDC.Rows(ii).Item("ID_ADR_TRANSPORTER")},
                                          {"ID_ADR_ABHOLADRESSE", dtDC.Rows(ii).Item("ID_ADR_ABHOLADRESSE")},
                                          {"ID_ADR_LIEFERANT", dtDC.Rows(ii).Item("ID_ADR_LIEFERANT")},
                                          {"ID_ADR_LOGISTIKKOORDINATOR", dtDC.Rows(ii).Item("ID_ADR_LOGISTIKKOORDINATOR")},
                                          {"ID_ADR_EINKAUFER", dtDC.Rows(ii).Item("ID_ADR_EINKAUFER")},
                                          {"ID_ADR_LIEFERUNG", dtDC.Rows(ii).Item("ID_ADR_LIEFERUNG")},
                                          {"ID_ADR_KUNDE", dtDC.Rows(ii).Item("ID_ADR_KUNDE")},
                                          {"ID_ACL_ORG", dtDC.Rows(ii).Item("ID_ACL_ORG")},
                                          {"ID_T_TRANSPORTMITTEL", dtDC.Rows(ii).Item("ID_T_TRANSPORTMITTEL")},
                                          {"BEMERKUNG", dtDC.Rows(ii).Item("BEMERKUNG")},
                                          {"BEMERKUNG_INTERN", dtDC.Rows(ii).Item("BEMERKUNG_INTERN")},
                                          {"ID_VERTRAG_KOPF", dtDC.Rows(ii).Item("ID_VERTRAG_KOPF")}
                                      })

            ' The dates are written in a separate statement. Each is formatted as dd.MM.yyyy
            ' HH:mm:ss and converted by C_Format.TransDateTime_toSQL, while DBNull becomes SQL
            ' NULL.
            ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG SET    DATUM_VON =" & If(IsDBNull(dtDC.Rows(ii).Item("DATUM_VON")), " NULL ", C_Format.TransDateTime_toSQL(C_Format.to_string(dtDC.Rows(ii).Item("DATUM_VON"), "dd.MM.yyyy HH:mm:ss"))) &
                       " , DATUM_BIS =" & If(IsDBNull(dtDC.Rows(ii).Item("DATUM_BIS")), " NULL ", C_Format.TransDateTime_toSQL(C_Format.to_string(dtDC.Rows(ii).Item("DATUM_BIS"), "dd.MM.yyyy HH:mm:ss"))) &
                       " WHERE ID=0" & ID_NEW)
            ' For the BM_WERK source, FREINUM1, FREITEXT1 and FREITEXT2 of the row's
            ' BEREITSMELDUNG_FREE entry are cleared with every saved row.
            If AssistentFrom = "BM_WERK" Then
                ExecuteSQL("UPDATE BEREITSMELDUNG_FREE SET " &
                " FREINUM1 = null," &
                " FREITEXT1 = null," &
                " FREITEXT2 = null" &
                " WHERE ID_BEREITSMELDUNG=0" & dtDC.Rows(ii).Item("ID_BEREITSMELDUNG").ToString)
            End If

            ' The release date and user are set only when mail is requested and the source is
            ' BM_WERK.
            If SendMail And AssistentFrom = "BM_WERK" Then
                'Freigabe setzen
                ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG SET   " &
                            " DATUM_FREIGABE = GETDATE() ," &
                            " ID_USERS_FREIGABE =" & LanviVo.C_SharedData.ID_User &
                            " WHERE ID=0" & ID_NEW)
            End If

            bolChange = True

            ' Geo data is stored only when both coordinates are present. They are converted to
            ' WGS84 using the row's SRID, with the STANDART_SRID option given to C_GeoData, and
            ' the point is skipped when the conversion returns an empty result.
            If dtDC.Rows(ii).Item("LATITUDE").ToString <> "" And dtDC.Rows(ii).Item("LONGITUDE").ToString <> "" Then

                Dim _geo As New C_GeoData(LanviVo.C_Optionen.GetNumber("STANDART_SRID"))
                Dim DCGeo As GeoPoint
                DCGeo = _geo.ConvertToWGS84(New GeoPoint(dtDC.Rows(ii).Item("LATITUDE"), dtDC.Rows(ii).Item("LONGITUDE")), dtDC.Rows(ii).Item("SRID").ToString)

                If Not DCGeo.IsEmpty Then

                    Dim sqlGeo As String = _geo.GetSQL_Geometry_Point(New GeoPoint(DCGeo.Wgs84_Latit, DCGeo.Wgs84_Longit))

                    ' INSERT and UPDATE run in one batch because SCOPE_IDENTITY returns only an
                    ' identity created in the same scope; sent as two calls, the UPDATE would not
                    ' see the new GEO_POSITION ID.
                    ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG, ID_USERS, DATUM, DATUM_ANDERUNG, GEO) " &
                    " VALUES (" & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & sqlGeo & ")" &
                    " UPDATE ANLIEFERBESTAETIGUNG Set ID_GEO_POSITION = (Select SCOPE_IDENTITY())" &
                    " WHERE ID = " & ID_NEW)
                End If

            End If

            '--------------------------------------------
            ' Customer logik in procedure needed 
            Dim intCustPrufResult As Integer = CustAssistentPrufung(ID_NEW, dtDC.Rows(ii).Item("TYP").ToString)
            ' −1 (FEHLER) stops the whole save, and the current record stays saved. 1 saves the
            ' JALVEVIA data and queues the ID for mail. 0 (SICHER answered No) keeps the record but
            ' skips both.
            If intCustPrufResult < 0 Then
                ValvaLia.WaitFormDialog.CloseForm()
                Return False
            ElseIf intCustPrufResult Then
                C_BririvoAnlieferbestatig.save_JALVEVIA_Data(CType(Me.ParentForm, DevExpress.XtraBars.Ribbon.RibbonForm), ID_NEW, 10, False)
                ' IDs are collected comma-separated, for example '101,102', for a single mail call
                ' after the loop.
                strAnId = strAnId & If(strAnId = "", "", ",") & ID_NEW
            End If

        Next
        ValvaLia.WaitFormDialog.CloseForm()

        ' Mail is queued only when it was requested and at least one record passed the custom
        ' check with 1.
        If SendMail And strAnId <> "" Then C_LogistikJALVEVIA_Comm.MailAddForSend(Me.FindForm, strAnId, "ANLIEFERBESTAETIGUNG")

        ' Rows are removed from the end so the remaining indexes stay valid while removing.
        For ir As Integer = dtDC.Rows.Count - 1 To 0 Step -1
            dtDC.Rows.RemoveAt(ir)
        Next

        Return True

    End Function

    ''' <summary>
    ''' Runs the custom check procedure for one saved record and maps its answer to 1 (continue), 0
    ''' (skip the JALVEVIA data and mail) or -1 (stop). The assistant key joins TYP and
    ''' AssistentFrom with '_', so 'BM' and 'BM_WERK' give 'BM_BM_WERK'. No result row, fewer than
    ''' two columns, 'INFO' or any other type value all leave the result at 1.
    ''' </summary>
    Private Function CustAssistentPrufung(Id_TA As Integer, strTyp As String) As Integer
        Dim intResult As Integer = 1
        Dim sqlTab As String = "cust_wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_ASSISTENT_PRUF"
        Dim dtPrüf As DataTable

        dtPrüf = Table(sqlTab, {ParBindInt32("pID_DC", Id_TA), ParBindNVarCh("pDC_ASSISTENT", 50, strTyp & "_" & AssistentFrom), ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User), ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)})
        If dtPrüf.Rows.Count = 0 OrElse dtPrüf.Columns.Count < 2 Then Return intResult
        Dim strResultTyp As String = dtPrüf.Rows(0)(0).ToString
        ' An empty message is replaced by a text naming the procedure, so the dialog never appears
        ' blank.
        Dim strMessage As String = If(Trim(dtPrüf.Rows(0)(1).ToString) = "", "leer sp ( cust_wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_ASSISTENT_PRUF  )", dtPrüf.Rows(0)(1).ToString)
        Select Case strResultTyp
            Case "INFO"
                C_MssgBox.ucMssgBox(strMessage, LanviVo.ucMssgBoxTyp.Information)
            Case "FEHLER"
                C_MssgBox.ucMssgBox(strMessage, LanviVo.ucMssgBoxTyp.FehlerOK)
                intResult = -1
            Case "SICHER"
                If C_MssgBox.ucMssgBox(strMessage, LanviVo.ucMssgBoxTyp.SicherJaNein) = MsgBoxResult.Yes Then
                    intResult = 1
                Else
                    intResult = 0
                End If
        End Select
        Return intResult
    End Function

#Region "Copy values"
    ''' <summary>
    ''' Copies the focused row's editable values into every data row below it, in row-handle order.
    ''' A negative handle, where no data row is focused, or a focused last row does nothing.
    ''' </summary>
    Public Sub CopyRowValues()

        If gvDC.FocusedRowHandle < 0 Then Exit Sub

        Dim focusedRowIndex As Integer = gvDC.FocusedRowHandle
        gvDC.FocusInvalidRow()

        If gvDC.GetDataRow(focusedRowIndex + 1) Is Nothing Then Exit Sub

        For ir As Integer = focusedRowIndex + 1 To gvDC.DataRowCount - 1
            PrefillValues(focusedRowIndex, ir)
        Next

    End Sub
    ''' <summary>
    ''' Copies each column that AllowChangeColumn allows. With ReplaceOnlyNullValues set, a target
    ''' cell is written only when its text is empty, which includes DBNull; a target BEMERKUNG 'x'
    ''' is kept, while an empty DATUM_VON takes the source date. Visibility is not checked, so
    ''' hidden columns with AllowEdit set are copied as well.
    ''' </summary>
    Private Sub PrefillValues(ByVal gvRowHandleFROM As Integer, ByVal gvRowHandleTO As Integer)

        For ic As Integer = 0 To gvDC.Columns.Count - 1
            If AllowChangeColumn(ic) Then
                If ReplaceOnlyNullValues Then
                    If gvDC.GetRowCellValue(gvRowHandleTO, gvDC.Columns(ic)).ToString = "" Then
                        gvDC.SetRowCellValue(gvRowHandleTO, gvDC.Columns(ic), gvDC.GetRowCellValue(gvRowHandleFROM, gvDC.Columns(ic)))
                    End If
                Else
                    gvDC.SetRowCellValue(gvRowHandleTO, gvDC.Columns(ic), gvDC.GetRowCellValue(gvRowHandleFROM, gvDC.Columns(ic)))
                End If
            End If
        Next

    End Sub
    Private Function AllowChangeColumn(ByVal columnIndex As Integer) As Boolean
        Dim intResult As Boolean = True
        intResult = AllowChangeColumn(gvDC.Columns(columnIndex))
        Return intResult
    End Function
    ''' <summary>
    ''' Refuses columns the user cannot edit, as well as the identity, link and geo columns. A copy
    ''' therefore never moves a row to another source record or position.
    ''' </summary>
    Private Function AllowChangeColumn(ByVal gvColumn As DevExpress.XtraGrid.Columns.GridColumn) As Boolean

        If Not gvColumn.OptionsColumn.AllowEdit Then Return False

        Select Case gvColumn.FieldName
            Case "ID", "GUID", "NUMMER", "NUMBER_", "ID_BEREITSMELDUNG", "ID_VERTRAG_KOPF", "VERTRAG_NR", "ID_VERTRAG_MENGEN",
                 "LATITUDE", "LONGITUDE", "SRID"
                Return False
            Case Else
                Return True
        End Select

    End Function
#End Region

    ''' <summary>
    ''' Rebuilds lActualData from dtDC. Rows are grouped per source (VM by ID_VERTRAG_MENGEN, BM by
    ''' ID_BEREITSMELDUNG), MENGE is summed per group, and the database rest minus that sum is
    ''' stored. For example, 100 still open and grid rows of 30 and 20 give UsedMenge 50 and
    ''' RestMenge 50. Rows whose TYP is neither VM nor BM are not counted.
    ''' </summary>
    Public Sub RecalculateRestMenge()

        lActualData = New List(Of BririvoAssistentData)

        ' Field(Of String) and Field(Of Decimal) match the column types from
        ' Anlieferbestatig_DataTable. A table with other column types would make these casts
        ' throw.
        Dim lstVM = (From liefer In Me.dtDC.AsEnumerable.Where(Function(x) x.Field(Of String)("TYP") = "VM")
                     Group liefer By ID_VertMenge = liefer.Field(Of String)("ID_VERTRAG_MENGEN") Into g = Group
                     Select VertMengeID = ID_VertMenge, SumMenge = g.Sum(Function(transp) transp.Field(Of Decimal)("MENGE"))).ToList

        For Each liefer In lstVM

            Dim sumMengeTransport As Decimal = liefer.SumMenge

            ' Rest equals the open assigned quantity from f_wfp_VERTRAG_MENGEN_OFFEN_ZUGEORDNET
            ' for the user's ACL, minus transport orders without DATUM_STORNO. A missing contract
            ' line returns no row, so it gets no entry.
            With C_Data.Table("SELECT ISNULL(dbo.f_wfp_VERTRAG_MENGEN_OFFEN_ZUGEORDNET(" & liefer.VertMengeID & "," & LanviVo.C_SharedData.ID_ACL & "),0)  - ISNULL(TA_MENGE.MENGE ,0) AS REST   " &
                       " FROM VERTRAG_MENGEN " &
                       " LEFT JOIN (  Select SUM(MENGE) As MENGE " &
                       " FROM TRANSPORTAUFTRAG WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL AND ID_VERTRAG_MENGE = " & liefer.VertMengeID & "     " &
                       ") TA_MENGE " &
                       " ON 1=1 " &
                       " WHERE VERTRAG_MENGEN.ID =0" & liefer.VertMengeID)

                If .Rows.Count > 0 Then
                    Dim restMenge As Decimal = CDec(.Rows(0).Item("REST"))
                    lActualData.Add(New BririvoAssistentData("VM", "DC") With {.ID_Kopf = liefer.VertMengeID, .UsedMenge = sumMengeTransport, .RestMenge = restMenge - sumMengeTransport})
                End If

            End With

        Next

        Dim lstBM = (From liefer In Me.dtDC.AsEnumerable.Where(Function(x) x.Field(Of String)("TYP") = "BM")
                     Group liefer By ID_BM = liefer.Field(Of String)("ID_BEREITSMELDUNG") Into g = Group
                     Select BmId = ID_BM, SumMenge = g.Sum(Function(transp) transp.Field(Of Decimal)("MENGE"))).ToList

        For Each liefer In lstBM

            Dim sumMengeTransport As Decimal = liefer.SumMenge

            ' For BM, the base is MENGE_FREIG_ABFRACHT, or MENGE_GESAMT when that is NULL. A NULL
            ' result counts as 0 below.
            With C_Data.Table("SELECT ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT)  - ISNULL(TA_MENGE.MENGE ,0) AS REST  " &
                       "  FROM BEREITSMELDUNG " &
                       " LEFT JOIN (  Select SUM(MENGE) As MENGE " &
                       " FROM TRANSPORTAUFTRAG WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL AND ID_BEREITSMELDUNG = 0" & liefer.BmId & "     " &
                       ") TA_MENGE " &
                       " ON 1=1 " &
                       " WHERE  BEREITSMELDUNG.ID =0" & liefer.BmId)

                If .Rows.Count > 0 Then
                    Dim restMenge As Decimal = CDec(If(IsDBNull(.Rows(0).Item("REST")), 0, .Rows(0).Item("REST")))
                    lActualData.Add(New BririvoAssistentData("BM", "DC") With {.ID_Kopf = liefer.BmId, .UsedMenge = sumMengeTransport, .RestMenge = restMenge - sumMengeTransport})
                End If

            End With

        Next

    End Sub

    ''' <summary>
    ''' Recalculates when the MENGE editor closes rather than on every keystroke.
    ''' </summary>
    Private Sub gvTransAuft_HiddenEditor(sender As Object, e As EventArgs) Handles gvDC.HiddenEditor
        With gvDC
            If .FocusedColumn Is .Columns("MENGE") Then
                Me.RecalculateRestMenge()
            End If
        End With
    End Sub


    ''' <summary>
    ''' NoAction suppresses the grid's own error reaction to an invalid row. CustomDrawCell marks
    ''' the required cells instead, and ValidateDC enforces them.
    ''' </summary>
    Private Sub gvLiefer_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvDC.InvalidRowException
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Marks empty required cells with a critical error icon whose text names the column. The field
    ''' list matches the one in ValidateDC, so what is marked here is what blocks saving. Negative
    ''' handles, such as group and new-item rows, are skipped.
    ''' </summary>
    Private Sub gvTransAuft_CustomDrawCell(ByVal sender As Object,
                                                      ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvDC.CustomDrawCell
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            Case "DATUM_VON", "DATUM_BIS", "ID_ADR_LIEFERANT", "ID_ADR_LOGISTIKKOORDINATOR", "ID_ADR_LIEFERUNG", "ID_ADR_KUNDE", "ID_ACL_ORG"
                If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
                    JalviVia.C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, String.Format(GetMeldung("FE-GL-10"), gvDC.Columns(e.Column.FieldName).Caption))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Blocks editing of the coordinator cell while IST_LOGISTIKKOORDINATOR is set, because the
    ''' Fill methods or gvTransAuft_CellValueChanged have then put the supplier there.
    ''' </summary>
    Private Sub gvTransAuft_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gvDC.ShowingEditor
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim strValue As String = view.GetFocusedRowCellValue(view.FocusedColumn).ToString
        If view.FocusedColumn.FieldName = "ID_ADR_LOGISTIKKOORDINATOR" AndAlso CBool(gvDC.GetRowCellValue(view.FocusedRowHandle, "IST_LOGISTIKKOORDINATOR")) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the address's IST_LOGISTIKKOORDINATOR flag, with NULL read as False. ID 0 or an
    ''' unknown ID finds no row and also gives False.
    ''' </summary>
    Private Function CheckAdr_Logistikkoordinateor(ByVal Id_Adr As Integer) As Boolean
        Dim bolResult As Boolean = False
        With Table("SELECT isnull(ADR.IST_LOGISTIKKOORDINATOR,0) as IST_LOGISTIKKOORDINATOR" &
                   " FROM ADR WHERE ID =0" & Id_Adr.ToString)
            If .Rows.Count > 0 Then
                bolResult = CBool(.Rows(0).Item("IST_LOGISTIKKOORDINATOR"))
            End If
        End With
        Return bolResult

    End Function

    ''' <summary>
    ''' A new supplier updates the row's flag, copies itself into the coordinator cell when flagged,
    ''' and, with prefill type 3, fills an empty pickup address. An existing pickup address is kept.
    ''' The "00" prefix turns a cleared cell into ID 0, so the flag becomes False.
    ''' </summary>
    Private Sub gvTransAuft_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvDC.CellValueChanged
        Select Case e.Column.FieldName
            Case "ID_ADR_LIEFERANT"
                Dim bolCheck As Boolean = CheckAdr_Logistikkoordinateor(CInt("00" & e.Value.ToString))

                ' This SetRowCellValue raises CellValueChanged again, but the handler does nothing
                ' for IST_LOGISTIKKOORDINATOR.
                gvDC.SetRowCellValue(e.RowHandle, "IST_LOGISTIKKOORDINATOR", bolCheck)

                If e.Value.ToString <> "" And bolCheck Then
                    gvDC.SetRowCellValue(e.RowHandle, "ID_ADR_LOGISTIKKOORDINATOR", e.Value)
                End If
                If prefillAbholadresse_JALVEVIA_Typ = 3 AndAlso e.Value.ToString <> "" Then
                    Dim dValue As Object = gvDC.GetRowCellValue(e.RowHandle, "ID_ADR_ABHOLADRESSE")
                    If dValue Is Nothing OrElse dValue.ToString = "" Then
                        gvDC.SetRowCellValue(e.RowHandle, "ID_ADR_ABHOLADRESSE", e.Value)
                        ' Posts the pending cell changes to the bound DataRow.
                        gvDC.UpdateCurrentRow()
                    End If
                End If

            Case Else

                'Nix machen
        End Select
    End Sub

#Region "Prüfroutinen"
    ''' <summary>
    ''' Runs two passes. The first stops at the first empty required cell, focuses it and returns
    ''' False; the second only warns. The delivery-window check runs only when DatumLieferVon is not
    ''' set, and it shows one IN-LG-01 message if any row lies outside its contract head window; the
    ''' result is still True.
    ''' </summary>
    Public Function ValidateDC() As Boolean

        gvDC.FocusInvalidRow()
        For ii As Integer = 0 To gvDC.DataRowCount - 1
            For ic As Integer = 0 To gvDC.Columns.Count - 1
                Select Case gvDC.Columns(ic).FieldName
                    Case "DATUM_VON", "DATUM_BIS", "ID_ADR_LIEFERANT", "ID_ADR_LOGISTIKKOORDINATOR", "ID_ADR_LIEFERUNG", "ID_ADR_KUNDE", "ID_ACL_ORG"
                        If gvDC.GetRowCellValue(ii, gvDC.Columns(ic).FieldName).ToString = "" Then
                            gvDC.FocusedColumn = gvDC.Columns(ic)
                            gvDC.FocusedRowHandle = ii
                            C_MssgBox.Meldung("FE-GL-49{" & gvDC.Columns(gvDC.Columns(ic).FieldName).Caption & "}", LanviVo.ucMssgBoxTyp.FehlerOK)
                            Return False
                        End If
                End Select
            Next

        Next

        Dim bolLieferBeschränkt As Boolean = False

        For ii As Integer = 0 To dtDC.Rows.Count - 1
            If Not DatumLieferVon.HasValue Then
                With Table("SELECT  DATUM_LIEFER_VON,DATUM_LIEFER_BIS" &
                           " FROM VERTRAG_KOPF" &
                           " WHERE ID = 0" & dtDC.Rows(ii).Item("ID_VERTRAG_KOPF"))
                    ' A row is flagged when it starts before DATUM_LIEFER_VON or ends after
                    ' DATUM_LIEFER_BIS, and NULL limits are not checked. For example, a window
                    ' from day 1 to day 31 flags a row starting on day 28 of the previous month.
                    ' Rows without a contract head query ID 0 and find no row. CDate works here
                    ' because the first pass already rejected empty dates in the grid's rows.
                    If .Rows.Count > 0 Then
                        'Check datums of lieferfenster
                        If (Not IsDBNull(.Rows(0).Item("DATUM_LIEFER_VON")) AndAlso .Rows(0).Item("DATUM_LIEFER_VON") > CDate(dtDC.Rows(ii).Item("DATUM_VON"))) OrElse
                           (Not IsDBNull(.Rows(0).Item("DATUM_LIEFER_BIS")) AndAlso .Rows(0).Item("DATUM_LIEFER_BIS") < CDate(dtDC.Rows(ii).Item("DATUM_BIS"))) Then
                            bolLieferBeschränkt = True
                        End If
                    End If
                End With
            End If
        Next


        If bolLieferBeschränkt Then
            C_MssgBox.Meldung("IN-LG-01", LanviVo.ucMssgBoxTyp.Information)
        End If

        Return True

    End Function
#End Region

    ''' <summary>
    ''' Hides the column-menu item that adds all group summaries; other menu types are left
    ''' unchanged.
    ''' </summary>
    Private Sub gvDC_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvDC.PopupMenuShowing
        Select Case e.MenuType
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column

                Dim popup As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
                For ii As Integer = 0 To popup.Items.Count - 1
                    If popup.Items(ii).Tag = DevExpress.XtraGrid.Localization.GridStringId.MenuColumnIncludeAllGroupSummary Then popup.Items(ii).Visible = False
                Next

        End Select
    End Sub
End Class
