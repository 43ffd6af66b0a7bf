' Edits the railway route of one CIM_EVU record: the contract (uchVertrag), the price (ucnPreis),
' and a grid of stations with kilometres and billable flags. Run loads the record for a header and
' rail category, then fills the grid from CIM_EVU_DETAIL. Adding, moving or changing stations
' reloads the grid with the new station IDs, recomputes leg kilometres and looks up a contract
' price. Contract changes reset the billable flags. SaveData writes the header row, reuses,
' inserts or deletes detail rows, and stores the billable kilometre sum. Callers set string
' parameters through SetVariable after Run, because Run replaces the parameter dictionary.
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Base

Public Class ucCIM_EVU

    Private _IdKopf As Integer = 0
    ''' <summary>
    ''' Hidden keeps the Windows Forms designer from writing this property into generated
    ''' initialization code.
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
    ''' DevExpress DataRowCount counts only rows that pass the current filter, so callers see the
    ''' visible row count.
    ''' </summary>
    Public ReadOnly Property DataRowCnt As Integer
        Get
            Return gvBahn.DataRowCount
        End Get
    End Property

    ''' <summary>
    ''' Zero means "no rail category". In that case the contract and price fields are locked, the
    ''' grid is read-only, CheckData always passes, and the record is stored with ID_T_BAHN_KAT
    ''' NULL.
    ''' </summary>
    Private ID_T_BahnKat As Integer = 0
    Public ReadOnly Property Id_BahnKat As Integer
        Get
            Return ID_T_BahnKat
        End Get
    End Property
    Private ID_CIM_EVU As Integer = 0 'ID in table CIM_EVU
    ''' <summary>
    ''' Used as the prefix of the confirmation message in CheckData.
    ''' </summary>
    Private Caption As String

    ''' <summary>
    ''' Set True after every grid or contract edit, and reset to False only when the grid is
    ''' reloaded from saved details.
    ''' </summary>
    Private bolChange As Boolean
    ''' <summary>
    ''' Menu helper bound to gvBahn; EnableButtons toggles it.
    ''' </summary>
    Private gvMem As JalviVia.C_GridView_Menu

    ''' <summary>
    ''' Holds the string variables read by GetVariable: ID_VERTRAG_KOPF, ID_T_TRANSPORTMITTEL and
    ''' DATUM_AUSSTELLUNG.
    ''' </summary>
    Dim dParamters As New Dictionary(Of String, String)
    ''' <summary>
    ''' Adds the name, or overwrites the existing value when TryAdd fails because the key is already
    ''' present.
    ''' </summary>
    Public Sub SetVariable(name As String, value As String)
        If (Not dParamters.TryAdd(name, value)) Then
            dParamters(name) = value
        End If
    End Sub

    ''' <summary>
    ''' Turns any text into a canonical integer literal for SQL. For example, " 42 " becomes "42"
    ''' and "-5" stays "-5", while Nothing, "" or "abc" become "0", so a bad ID matches no row
    ''' instead of breaking the statement.
    ''' </summary>
    Private Shared Function ToSqlId(value As String) As String
        Dim result As Long = 0
        If value Is Nothing OrElse Not Long.TryParse(value.Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, result) Then
            Return "0"
        End If
        Return result.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Returns "" for an unknown name, so callers test for "" rather than Nothing.
    ''' </summary>
    Private Function GetVariable(name As String) As String
        Dim retValue As String = ""
        Dim holValue As String = Nothing
        If dParamters.TryGetValue(name, holValue) Then
            retValue = holValue
        End If
        Return retValue
    End Function
    ''' <summary>
    ''' Station table used by the lookup editor, both pickers and the border-partner search. The
    ''' code reads its ID, T_BAHN_STATION_NUMMER and IST_GRENZUEBERGANG columns.
    ''' </summary>
    Private dtBahn As DataTable = Nothing
    ''' <summary>
    ''' Localized texts keyed by the code strings loaded in Run; GetCaption and the column setup
    ''' index it by those codes.
    ''' </summary>
    Private ColString As Collection = Nothing
    ''' <summary>
    ''' Must run before any other public member, since it creates gvMem, dtBahn and ColString and
    ''' resets the parameters.
    ''' </summary>
    Public Sub Run(pID_Kopf As Integer, pID_T_BahnKat As Integer, pCaption As String)
        Id_Kopf = pID_Kopf
        ID_T_BahnKat = pID_T_BahnKat
        Caption = pCaption

        ' Only these codes can be looked up in ColString later; a caption code not in this list
        ' cannot be read.
        ColString = MidetorLocCore.C_Loc.LoadColString(1, "1011,3588,3589,3590,3593,3594,3595,3596,3597,3611,3640,3641,3585", "")

        ' Discards anything passed to SetVariable before Run.
        dParamters = New Dictionary(Of String, String)

        gvMem = New JalviVia.C_GridView_Menu(gvBahn)
        dtBahn = C_CIM.GetBahnDatasource()

        ' The right side is a comparison, so both fields lock exactly when the category ID is 0.
        uchVertrag.ValueLock = ID_T_BahnKat = 0
        ucnPreis.ValueLock = ID_T_BahnKat = 0

        ' RefreshData already calls RefreshGrid; the second call repeats the column setup with an
        ' empty ID list, so it reloads saved details without recalculating kilometres.
        ValueData()
        RefreshData()
        RefreshGrid()

        MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucCIM_EVU", True)

        ' When no saved grid layout can be restored, the columns are sized to their content
        ' instead.
        If Not LanviVo.C_Position.LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcBahn}) Then
            gvBahn.BestFitColumns()
        End If
    End Sub

    ''' <summary>
    ''' Value True puts the control into read-only mode. The grid becomes editable only when Value
    ''' is False and a rail category is set.
    ''' </summary>
    Public Sub EnableButtons(Value As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcEVU)
        gvMem.SetValue(Value)
        gvBahn.OptionsBehavior.Editable = Not Value And Not IsBahnWithouKategorie()

    End Sub
    ''' <summary>
    ''' Filter and search text are cleared before the layout is saved, so they are not part of the
    ''' stored state.
    ''' </summary>
    Public Sub Close()
        gvBahn.ClearColumnsFilter()
        gvBahn.FindFilterText = ""


        LanviVo.C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcBahn})
    End Sub
    Private Sub ValueData()

    End Sub

    ''' <summary>
    ''' Supplies the contract list for uchVertrag, limited to contracts whose address category
    ''' belongs to this rail category. "=0" &amp; ID turns 5 into "=05", which SQL reads as 5.
    ''' </summary>
    Private Sub uchVertrag_ValueDataSource() Handles uchVertrag.ValueDataSource
        Dim SQL As String = "SELECT VERTRAG_KOPF.ID, VERTRAG_KOPF.NUMMER AS 'Nummer',ADR.KURZBEZEICHNUNG AS 'Name' " &
            " FROM VERTRAG_KOPF " &
            " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU " &
            " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS AND T_KAT_ADRESS.ID_T_BAHN_KAT =0" & ID_T_BahnKat
        ' With a KV contract parameter, only contracts linked to it through VERTRAG_KOPF_KV are
        ' offered, and the release and closing dates are not checked.
        If GetVariable("ID_VERTRAG_KOPF") <> "" Then
            SQL &= " INNER JOIN VERTRAG_KOPF_KV ON VERTRAG_KOPF_KV.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID AND VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & ToSqlId(GetVariable("ID_VERTRAG_KOPF"))
        Else
            ' Without that parameter, only contracts that are released and not yet closed are
            ' offered.
            SQL &= " WHERE VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL"
        End If

        SQL &= " ORDER BY VERTRAG_KOPF.NUMMER"
        LanviVo.C_Comm.uchSQL(uchVertrag, SQL)
    End Sub

    ''' <summary>
    ''' Loads the single CIM_EVU row for this header and category (ID_T_BAHN_KAT IS NULL when the
    ''' category is 0), fills the contract and price fields, then reloads the grid.
    ''' </summary>
    Public Sub RefreshData()

        Dim SQL As String = "SELECT CIM_EVU.ID, CIM_EVU.ID_VERTRAG_KOPF,VERTRAG_KOPF.NUMMER,CIM_EVU.PREIS_SUM " &
            " FROM CIM_EVU LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID =CIM_EVU.ID_VERTRAG_KOPF " &
            " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID =VERTRAG_KOPF.ID_T_KAT_ADRESS " &
            " WHERE CIM_EVU.ID_CIM_KOPF = 0" & Id_Kopf &
            " AND " & If(ID_T_BahnKat = 0, " CIM_EVU.ID_T_BAHN_KAT IS NULL ", " CIM_EVU.ID_T_BAHN_KAT = 0" & ID_T_BahnKat)

        ' Cleared first, so that a header without a saved row shows empty fields rather than
        ' values from a previous header.
        uchVertrag.ValueID = ""
        uchVertrag.Value = ""
        ucnPreis.Value = ""

        ID_CIM_EVU = 0
        Dim table As DataTable = DorlaVex.C_Data.Table(SQL)
        If table.Rows.Count > 0 Then
            ' Prefixing "0" lets an empty value convert to 0, and "0" & "42" = "042" converts to
            ' 42. ID_CIM_EVU stays 0 when no row exists, and the detail queries then find nothing.
            ID_CIM_EVU = "0" & table.Rows(0)("ID").ToString
            uchVertrag.ValueID = table.Rows(0)("ID_VERTRAG_KOPF").ToString
            uchVertrag.Value = table.Rows(0)("NUMMER").ToString
            ucnPreis.Value = table.Rows(0)("PREIS_SUM").ToString
        End If
        table = Nothing
        RefreshGrid()
    End Sub

    Private Function IsBahnWithouKategorie() As Boolean
        Return ID_T_BahnKat = 0
    End Function
    ''' <summary>
    ''' Empty ID list: shows the saved details in saved order without recalculation.
    ''' </summary>
    Private Sub RefreshGrid()
        RefreshGrid("", False)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid data source. With no IDs it shows the saved detail stations of ID_CIM_EVU.
    ''' With IDs it shows exactly those stations in the given order, then recalculates kilometres
    ''' and price.
    ''' </summary>
    Private Sub RefreshGrid(strIDs As String, KeepExisting As Boolean)
        Dim bolRecalculateKM As Boolean = False
        Dim strPaET As String = "0"
        Dim strOrderBy As String = ""
        ' Prepends the stations already in the grid. For example, grid 5,7 plus "9" gives "5,7,9".
        ' With strIDs "" it gives "5,7,", whose empty last item becomes station 0 and matches
        ' nothing.
        If KeepExisting Then
            Dim EnsuringFilter As String = ""
            For numindex As Integer = 0 To gvBahn.DataRowCount - 1
                EnsuringFilter &= If(EnsuringFilter = "", "", ",") & gvBahn.GetRowCellValue(numindex, "ID_T_BAHN_STATION").ToString
            Next
            If EnsuringFilter <> "" Then strIDs = EnsuringFilter & "," & strIDs
        End If


        ' Only this path clears bolChange, because the grid now matches the database.
        If strIDs = "" Then
            bolChange = False
            strPaET = " SELECT ID_T_BAHN_STATION FROM CIM_EVU_DETAIL WHERE  CIM_EVU_DETAIL.ID_CIM_EVU =  0" & ID_CIM_EVU
            strOrderBy = "CIM_EVU_DETAIL.ID"
        Else

            bolRecalculateKM = True

            ' Every item passes through ToSqlId, so the IN list and CASE contain only integer
            ' literals.
            Dim tblValue As String() = Split(strIDs, ",")
            For intCnt As Integer = 0 To tblValue.Length - 1
                tblValue(intCnt) = ToSqlId(tblValue(intCnt))
            Next
            strPaET = Join(tblValue, ",")

            ' Ranks stations by list position. "7,3" gives CASE WHEN ID = 7 THEN 1 WHEN ID = 3
            ' THEN 2 ELSE 99999999 END. A duplicated ID keeps the rank of its first occurrence,
            ' because CASE takes the first matching WHEN.
            For intCnt As Integer = 0 To tblValue.Length - 1
                strOrderBy &= " WHEN T_BAHN_STATION.ID = " & tblValue(intCnt) & " THEN " & intCnt + 1
            Next
            If strOrderBy <> "" Then
                strOrderBy = " CASE " & strOrderBy & " ELSE 99999999 END"
            End If
        End If


        ' Each station is read from T_BAHN_STATION, with KM and flag from an existing detail of
        ' this record. A new station has NULL KM and flag 1, since ISNULL treats a missing flag as
        ' billable. Unsaved flag edits on reloaded rows are replaced by the stored values.
        gcBahn.DataSource = DorlaVex.C_Data.Table("SELECT CIM_EVU_DETAIL.ID, T_BAHN_STATION.ID ID_T_BAHN_STATION " _
                                                    & " ,T_BAHN_STATION.NUMMER T_BAHN_STATION_NUMMER,T_BAHN_STATION.LANG T_BAHN_STATION_LANG" _
                                                    & ",T_NATIONEN.KURZ_NATIO" _
                                                    & ", CIM_EVU_DETAIL.KM" _
                                                    & " , CASE WHEN ISNULL(CIM_EVU_DETAIL.IST_ABRECHNUNGSRELEVANT,1) = 1 THEN CIM_EVU_DETAIL.KM ELSE 0 END AS KM_ABRECHENBAR" _
                                                    & " , ISNULL(CIM_EVU_DETAIL.IST_ABRECHNUNGSRELEVANT,1) IST_ABRECHNUNGSRELEVANT" _
                                                    & " FROM T_BAHN_STATION " _
                                                    & " LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = T_BAHN_STATION.ID_T_NATIONEN " _
                                                    & " LEFT JOIN CIM_EVU_DETAIL ON CIM_EVU_DETAIL.ID_T_BAHN_STATION = T_BAHN_STATION.ID AND CIM_EVU_DETAIL.ID_CIM_EVU =  0" & ID_CIM_EVU _
                                                    & " WHERE T_BAHN_STATION.ID IN (" & strPaET & " ) ORDER BY  " & If(strOrderBy = "", " T_BAHN_STATION.NUMMER ", strOrderBy)
                                                   )


        With gvBahn
            ' Every column except the station ID and billable flag is read-only. Those two also
            ' become read-only when there is no rail category.
            For index As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(index).FieldName
                    Case "IST_ABRECHNUNGSRELEVANT", "ID_T_BAHN_STATION"
                        If IsBahnWithouKategorie() Then
                            JalviVia.C_GridDX.ColumnReadOnly(.Columns(index))
                        End If
                    Case Else
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(index))
                End Select


                ' Only the station, name, nation, KM, billable-KM and flag columns stay visible;
                ' all others, including the detail ID, are hidden and removed from the
                ' customization form.
                Select Case .Columns(index).FieldName
                    Case "ID_T_BAHN_STATION"
                        .Columns(index).Caption = GetCaption("T_BAHN_STATION_NUMMER")
                        ' A new lookup editor over dtBahn is created on every refresh. It shows
                        ' the station number for the stored ID, and Ctrl in it opens the station
                        ' picker.
                        Dim RepositoryItemLookUpEditMessage As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = JalviVia.C_GridDX.FormatLookUpEdit(dtBahn, "T_BAHN_STATION_NUMMER")
                        AddHandler RepositoryItemLookUpEditMessage.KeyDown, AddressOf Bahn_KeyDown
                        .Columns(index).ColumnEdit = RepositoryItemLookUpEditMessage
                    Case "T_BAHN_STATION_LANG"
                        .Columns(index).Caption = GetCaption(.Columns(index).FieldName)
                    Case "KURZ_NATIO"
                        .Columns(index).Caption = GetCaption(.Columns(index).FieldName)
                    Case "KM"
                        .Columns(index).Caption = ColString("3611")
                        .Columns(index).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.None
                    Case "KM_ABRECHENBAR"
                        .Columns(index).Caption = ColString("3640")
                        .Columns(index).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.None
                    Case "IST_ABRECHNUNGSRELEVANT"
                        .Columns(index).Caption = ColString("3641")
                    Case Else
                        .Columns(index).Visible = False
                        .Columns(index).OptionsColumn.ShowInCustomizationForm = False
                End Select


            Next
        End With

        gcBahn.ForceInitialize()
        gvBahn.ClearColumnsFilter()
        gvBahn.FindFilterText = ""
        gvBahn.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Only a reload with explicit IDs changes the route, so only then are legs and price
        ' recomputed.
        If bolRecalculateKM Then
            FillKM()
            RefreshPreis()
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when there are stations but no contract and the user declines. A True
    ''' result in that case means SaveData will delete the whole record.
    ''' </summary>
    Public Function CheckData() As Boolean


        If IsBahnWithouKategorie() Then Return True

        ' Filters are cleared first because DataRowCount ignores filtered-out rows.
        gvBahn.ClearColumnsFilter()
        gvBahn.FindFilterText = ""
        Application.DoEvents()

        If (uchVertrag.ValueID = "" And gvBahn.DataRowCount <> 0) Then
            Return LanviVo.C_MssgBox.ucMssgBox(Caption & ": Kein Vertrag existiert" & vbNewLine & "Alle Daten werden gelöscht, Wollen Sie fortfahren?", LanviVo.ucMssgBoxTyp.Frage_JaNein, "", "") = MsgBoxResult.Yes
        End If

        Return True
    End Function
    ''' <summary>
    ''' Persists the record and its route, then reloads the grid from the database. Without a
    ''' contract, it deletes the details and the CIM_EVU row instead.
    ''' </summary>
    Public Function SaveData() As Boolean
        ' Commits a pending cell edit and drops filters, so that the row loop below sees every row
        ' with current values.
        gvBahn.CloseEditor()
        gvBahn.RefreshData()
        gvBahn.ClearColumnsFilter()
        gvBahn.FindFilterText = ""

        Application.DoEvents()
        ' Re-derives the billable flags from the contract before saving, so stored flags always
        ' match the selected contract.
        ChangeBitBasedonVertrag()

        ' The grid reloads empty afterwards because the details of ID_CIM_EVU no longer exist.
        If uchVertrag.ValueID = "" Then
            DorlaVex.C_Data.Table("DELETE FROM CIM_EVU_DETAIL WHERE ID_CIM_EVU =" & "0" & ID_CIM_EVU)
            DorlaVex.C_Data.Table("DELETE FROM CIM_EVU WHERE ID =" & "0" & ID_CIM_EVU)
            bolChange = True
            RefreshGrid()
            Return True
        End If


        ' Writes the CIM_EVU row keyed by ID_CIM_EVU. A category of 0 is stored as DBNull to match
        ' the IS NULL test in RefreshData.
        LanviVo.C_Layout.ExecuteFormatSQL("CIM_EVU", "ID", ID_CIM_EVU,
                                    {{"ID_VERTRAG_KOPF", uchVertrag},
                                     {"ID_CIM_KOPF", Id_Kopf},
                                     {"ID_T_BAHN_KAT", If(ID_T_BahnKat = 0, System.DBNull.Value, ID_T_BahnKat)},
                                     {"PREIS_SUM", ucnPreis}
                                    })


        'Substation List
        Dim dtDetail_ID As List(Of Integer) = (New List(Of Integer))
        ' Existing detail IDs are taken in ascending order, the same order RefreshGrid uses to
        ' show saved rows.
        Dim Savedtbl_Detail As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM CIM_EVU_DETAIL  WHERE  ID_CIM_EVU=" & "0" & ID_CIM_EVU & " ORDER BY ID")
        For i As Integer = 0 To Savedtbl_Detail.Rows.Count - 1
            dtDetail_ID.Add(Savedtbl_Detail.Rows(i)("ID"))
        Next


        Savedtbl_Detail = Nothing

        If gvBahn.DataRowCount = 0 Then
            DorlaVex.C_Data.Table("DELETE FROM CIM_EVU_DETAIL WHERE ID_CIM_EVU =" & "0" & ID_CIM_EVU)
        Else

            ' Grid rows reuse existing IDs in order. With saved IDs 10, 11, 12 and two rows, rows
            ' update 10 and 11 and 12 is deleted later. With four rows, the fourth row is
            ' inserted.
            For rw As Integer = 0 To gvBahn.DataRowCount - 1
                Dim RowHandle As Integer = gvBahn.GetRowHandle(rw)
                If gvBahn.GetDataRow(RowHandle) Is Nothing Then
                    Continue For
                End If
                ' No saved ID left to reuse, so the row is inserted. KM "12,5" is written as 12.5;
                ' an empty KM becomes NULL, and a null flag is stored as 0.
                If dtDetail_ID.Count = 0 Then
                    'Add
                    DorlaVex.C_Data.ExecuteSQL(String.Format(" INSERT INTO CIM_EVU_DETAIL ( ID_CIM_EVU " _
                                & ",  ID_T_BAHN_STATION, KM " _
                                & ", IST_ABRECHNUNGSRELEVANT ) " _
                                & " VALUES " _
                                & " ( {0} ,  {1}, {2} " _
                                & ", {3}  ) ",
                                {ID_CIM_EVU,
                                gvBahn.GetRowCellValue(RowHandle, "ID_T_BAHN_STATION").ToString,
                                If(gvBahn.GetRowCellValue(RowHandle, "KM").ToString <> "", Replace(gvBahn.GetRowCellValue(RowHandle, "KM").ToString, ",", "."), "NULL"),
                                If(Not IsDBNull(gvBahn.GetRowCellValue(RowHandle, "IST_ABRECHNUNGSRELEVANT")), If(CBool(gvBahn.GetRowCellValue(RowHandle, "IST_ABRECHNUNGSRELEVANT")), "1", "0"), "0")
                                }))
                    Continue For
                End If

                ' The row takes the lowest unused detail ID; station, KM and flag are overwritten.
                Dim ID_Savedtbl_Detail As Integer = dtDetail_ID(0)
                DorlaVex.C_Data.ExecuteSQL("UPDATE CIM_EVU_DETAIL SET " _
                                          & " ID_T_BAHN_STATION = " & gvBahn.GetRowCellValue(RowHandle, "ID_T_BAHN_STATION").ToString _
                                          & ",KM = " & If(gvBahn.GetRowCellValue(RowHandle, "KM").ToString <> "", Replace(gvBahn.GetRowCellValue(RowHandle, "KM").ToString, ",", "."), "NULL") _
                                          & ",IST_ABRECHNUNGSRELEVANT = " & If(Not IsDBNull(gvBahn.GetRowCellValue(RowHandle, "IST_ABRECHNUNGSRELEVANT")), If(CBool(gvBahn.GetRowCellValue(RowHandle, "IST_ABRECHNUNGSRELEVANT")), "1", "0"), "0") _
                                          & " WHERE ID = 0" & ID_Savedtbl_Detail
                        )

                ' Removed so the next row takes the next ID, and so the loop below deletes only
                ' IDs no row used.
                dtDetail_ID.Remove(ID_Savedtbl_Detail)

            Next
        End If

        ' Detail rows beyond the grid's row count are deleted.
        If dtDetail_ID.Count > 0 Then
            For index As Integer = 0 To dtDetail_ID.Count - 1
                DorlaVex.C_Data.Table("DELETE FROM CIM_EVU_DETAIL WHERE ID =" & "0" & dtDetail_ID(index))
            Next
        End If


        ' Stores the sum of KM over billable details only. SQL SUM over no rows yields NULL.
        DorlaVex.C_Data.ExecuteSQL("UPDATE CIM_EVU SET KM_SUM = " _
                                  & "(SELECT SUM(KM) FROM CIM_EVU_DETAIL " _
                                  & " WHERE CIM_EVU_DETAIL.ID_CIM_EVU = " & ID_CIM_EVU _
                                  & " AND  CIM_EVU_DETAIL.IST_ABRECHNUNGSRELEVANT = 1) " _
                                  & " WHERE CIM_EVU.ID = " & ID_CIM_EVU
                                 )

        bolChange = True
        ' Reloads from the database, which also resets bolChange to False.
        RefreshGrid()
        Return True

    End Function
    ''' <summary>
    ''' Requires a contract. Lets the user pick stations, adds the border partners of border
    ''' stations, and appends them after the existing rows. Returns False when no contract is set or
    ''' the picker is cancelled.
    ''' </summary>
    Public Function Bahn_Add() As Boolean

        If uchVertrag.ValueID = "" Then
            LanviVo.C_MssgBox.Meldung("FE-GL-49{" & uchVertrag.ValueCaption & "}", LanviVo.ucMssgBoxTyp.Hinweis_Ok, "", "")
            uchVertrag.Focus()
            Return False
        End If

        Dim dbStr As String = ""
        For index As Integer = 0 To gvBahn.DataRowCount - 1
            dbStr &= If(dbStr = "", "", ",") & "0" & gvBahn.GetDataRow(index)("ID_T_BAHN_STATION").ToString
        Next

        ' The picker is disposed whether or not a selection was made.
        Dim F_Bahn As New CalneRio.F_GridHelp(False)
        If F_Bahn.Run(dtBahn, "T_BAHN_STATION", "") Then
            Dim BahnGrenz As String = AddBahnGrenze(F_Bahn.SelectedIds)
            ' The "0" prefix keeps the list non-empty: "5,8" becomes "05,8", read as 5 and 8, and
            ' an empty result becomes station 0, which matches nothing.
            RefreshGrid("0" & BahnGrenz, True)
            bolChange = True
            Bahn_Add = True
        End If

        F_Bahn.Dispose()
    End Function

    ''' <summary>
    ''' Removes the focused row from the grid only; the database follows on SaveData, and kilometres
    ''' and price are not recomputed here.
    ''' </summary>
    Public Function Bahn_Delete() As Boolean
        If gvBahn.FocusedRowHandle < 0 Then
            LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Hinweis_Ok, "", "")
            Bahn_Delete = False
            Exit Function
        End If
        gvBahn.DeleteRow(gvBahn.FocusedRowHandle)
        bolChange = True


        Bahn_Delete = True
    End Function

    ''' <summary>
    ''' Reloads the grid with the current stations followed by ID_Bahn, then recomputes kilometres
    ''' and price.
    ''' </summary>
    Public Function Bahn_Move(ID_Bahn As Integer) As Boolean
        RefreshGrid(ID_Bahn, True)
        Return True
    End Function

    ''' <summary>
    ''' Removes the first grid row showing station ID_Bahn. It returns True whether or not a row was
    ''' found; an ID of 0 does nothing.
    ''' </summary>
    Public Function Bahn_DeleteByID(ID_Bahn As Integer) As Boolean
        If ID_Bahn = 0 Then Return True

        For index As Integer = 0 To gvBahn.DataRowCount - 1
            Dim ValueID As String = gvBahn.GetDataRow(index)("ID_T_BAHN_STATION").ToString
            ' Integer-to-string comparison through implicit conversion, so "12" matches 12.
            If ID_Bahn = ValueID Then
                gvBahn.DeleteRow(index)
                bolChange = True
                Exit For
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns 0 after a message when no row is focused.
    ''' </summary>
    Public Function GetSelectedBahnID() As Integer

        If gvBahn.FocusedRowHandle < 0 Then
            LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Hinweis_Ok, "", "")
            Return 0
        End If
        ' An empty station cell converts to 0 through the "0" prefix.
        Return "0" & gvBahn.GetDataRow(gvBahn.FocusedRowHandle)("ID_T_BAHN_STATION").ToString

    End Function

    Public Sub RefreshPreis()
        RefreshPreis(True)
    End Sub
    ''' <summary>
    ''' Looks up the contract price for the current route. An empty result leaves the field
    ''' unchanged, and an empty field is filled silently. A different price replaces the current one
    ''' only after confirmation, or directly when bolShowMsg is False.
    ''' </summary>
    Public Sub RefreshPreis(bolShowMsg As Boolean)

        Dim Preis As String = GetPreis(uchVertrag.ValueID, GetVariable("ID_T_TRANSPORTMITTEL"), GetVariable("DATUM_AUSSTELLUNG"))
        If Preis = "" Then Return
        If ucnPreis.Value = "" Then
            ucnPreis.Value = Preis
            Return
        End If

        ' Compared as text, so "12.5" and "12.50" count as different and prompt the user.
        If ucnPreis.Value <> Preis Then
            If Not bolShowMsg OrElse LanviVo.C_MssgBox.Meldung("SI-GL-21", LanviVo.ucMssgBoxTyp.Frage_JaNein, "", "") = MsgBoxResult.Yes Then
                ucnPreis.Value = Preis
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-validates the contract entry, then re-derives the billable flags, without a price lookup.
    ''' </summary>
    Public Sub VertragKV_Changed()
        uchVertrag.ValueCheck()
        ChangeBitBasedonVertrag()
    End Sub
    ''' <summary>
    ''' Flags are reset before the price lookup, because GetPreis sums the billable kilometres.
    ''' </summary>
    Public Sub VertragEvu_Changed(bolShowMsg As Boolean)
        ChangeBitBasedonVertrag()
        RefreshPreis(bolShowMsg)
    End Sub
    ''' <summary>
    ''' Maps a grid field to its localized text; an unmapped field returns its own name.
    ''' </summary>
    Private Function GetCaption(fieldName As String) As String
        Dim retValue As String = fieldName
        Select Case fieldName
            Case "T_BAHN_STATION_BESCHREIBUNG"
                retValue = ColString("3596")
            Case "KURZ_NATIO"
                retValue = ColString("1011")
            Case "T_BAHN_STATION_NUMMER"
                retValue = ColString("3594")
            Case "IST_GRENZUEBERGANG"
                retValue = ColString("3593")
            Case "ZONE_NR"
                retValue = ColString("3595")
            Case "T_BAHN_STATION_LANG"
                retValue = ColString("3597")
        End Select
        Return retValue
    End Function

    Private Sub uchVertrag_ValueChanging(ByRef e As ObraBex.ucHelp.ValueEventArgs) Handles uchVertrag.ValueChanging

    End Sub
    ''' <summary>
    ''' Opens the station picker for the focused station cell when Ctrl is pressed in it. This
    ''' applies only on a focused row and column in an editable grid.
    ''' </summary>
    Private Sub Bahn_KeyDown(sender As Object, e As KeyEventArgs)

        If gvBahn.FocusedRowHandle < 0 OrElse gvBahn.FocusedColumn Is Nothing Then
            Exit Sub
        End If
        If Not gvBahn.OptionsBehavior.Editable Then
            Exit Sub
        End If

        ' Reacts to the Ctrl key itself; any other key passes through to the editor.
        If e.KeyCode <> Keys.ControlKey Then
            Exit Sub
        End If

        Select Case gvBahn.FocusedColumn.FieldName
            Case "ID_T_BAHN_STATION"
                Dim F_Bahn As New CalneRio.F_GridHelp(False)
                If F_Bahn.Run(dtBahn, "T_BAHN_STATION") Then
                    ' SetRowCellValue raises gvBahn.CellValueChanged, which adds the border
                    ' partner and reloads the grid with recalculation.
                    gvBahn.SetRowCellValue(gvBahn.FocusedRowHandle, "ID_T_BAHN_STATION", CInt("0" & F_Bahn.SelectedIds))
                    bolChange = True
                End If

                F_Bahn.Dispose()
        End Select
    End Sub

    'Bahnübergang (RechungsBahn) check
    'if I change BahnStation<x>
    'check all Bahn on Grenze (T_BAHN_STATION..IST_GRENZUEBERGANG = 1)
    'check next or befor BahnStation_<x=1 for the Grenze
    'replace BahnStation_<x-1, BahnStation_<x+1

    Private Function AddBahnGrenze(strIds As String) As String
        ' Returns the selected IDs, without zeros or empties, and with border partners added. A
        ' selected border station whose number is not yet on another grid row gets the first other
        ' dtBahn station with the same number. For example, picking 12 with partner 40 gives
        ' "12,40".
        Dim arrIds As List(Of String) = Split(strIds, ",").ToList()
        Dim arrResult As List(Of String) = New List(Of String)
        For index As Integer = 0 To arrIds.Count - 1

            ' "0" & "" converts to 0, so empty items from the split are skipped; a station not
            ' found in dtBahn is kept but gets no partner.
            Dim iDBahn As Integer = "0" & arrIds(index)
            If iDBahn = 0 Then
                Continue For
            End If
            arrResult.Add(iDBahn)
            Dim arrBahnRow As DataRow = dtBahn.AsEnumerable().Select(Function(r) r).Where(Function(w) w.Field(Of Integer)("ID") = iDBahn).FirstOrDefault()
            If arrBahnRow Is Nothing Then
                Continue For
            End If

            If CBool(arrBahnRow("IST_GRENZUEBERGANG")) Then
                ' now I have Grenze Station arrBahnRow 

                Dim strStationNummer As String = arrBahnRow("T_BAHN_STATION_NUMMER").ToString
                Dim grenz_Exist As Boolean = False
                ' A partner counts as present when another grid row has the same station number
                ' but a different station ID.
                For intRw As Integer = 0 To gvBahn.DataRowCount - 1
                    If gvBahn.GetRowCellValue(intRw, "T_BAHN_STATION_NUMMER") = arrBahnRow("T_BAHN_STATION_NUMMER") AndAlso iDBahn <> gvBahn.GetRowCellValue(intRw, "ID_T_BAHN_STATION") Then
                        grenz_Exist = True
                        Exit For
                    End If
                Next
                If Not grenz_Exist Then
                    Dim arr2BahnRow As DataRow = dtBahn.AsEnumerable().Select(Function(r) r).Where(Function(w) w.Field(Of Integer)("ID") <> iDBahn AndAlso w.Field(Of String)("T_BAHN_STATION_NUMMER") = strStationNummer).FirstOrDefault()
                    If arr2BahnRow IsNot Nothing Then
                        arrResult.Add(arr2BahnRow("ID").ToString)
                    End If

                End If

            End If

        Next


        ' Distinct removes IDs that were both selected and added as partners.
        Return Join(arrResult.Distinct.ToArray(), ",")
    End Function

    ''' <summary>
    ''' Changing a row's station reloads the grid with all current stations plus any border partner.
    ''' Because KeepExisting is True, the reload always takes the recalculation path.
    ''' </summary>
    Private Sub gvBahn_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvBahn.CellValueChanged
        If e.Column.FieldName = "ID_T_BAHN_STATION" Then
            Dim newBahnGrenz As String = ""
            If e.Value IsNot Nothing AndAlso e.Value.ToString() <> "" Then
                newBahnGrenz = AddBahnGrenze(e.Value)
            End If
            RefreshGrid(newBahnGrenz, True)
        End If

    End Sub

    ''' <summary>
    ''' Handles a billable flag toggle while it is still being edited, and updates billable
    ''' kilometres and price immediately.
    ''' </summary>
    Private Sub gvBahn_CellValueChanging(sender As Object, e As CellValueChangedEventArgs) Handles gvBahn.CellValueChanging
        If e.Column.FieldName = "IST_ABRECHNUNGSRELEVANT" Then
            ' Commits the new value first; CheckIfFalseBetweenTreues and GetPreis read the stored
            ' cell, not the editor.
            gvBahn.SetRowCellValue(e.RowHandle, e.Column, e.Value)
            Dim Km As String = gvBahn.GetRowCellValue(e.RowHandle, "KM").ToString
            ' KM_ABRECHENBAR becomes KM when billable, 0 when not, and DBNull when the row has no
            ' KM.
            gvBahn.SetRowCellValue(e.RowHandle, "KM_ABRECHENBAR", If(Km <> "", If(CBool(e.Value), Km, 0), System.DBNull.Value))

            ' A non-billable row between billable ones sets all billable kilometres to 0.
            ChangeAbrechnungKMtoZero(CheckIfFalseBetweenTreues())
            RefreshPreis()
            bolChange = True
        End If
    End Sub

    Private Sub uchVertrag_ValueChanged() Handles uchVertrag.ValueChanged
        VertragEvu_Changed(True)
    End Sub

    ''' <summary>
    ''' Checks that the selected contract is still valid. Valid contracts re-derive the flags from
    ''' their station list; invalid ones clear all flags and billable kilometres. An empty contract
    ''' leaves the grid unchanged.
    ''' </summary>
    Private Sub ChangeBitBasedonVertrag()
        If uchVertrag.ValueID <> "" Then

            Dim BitValid As String
            ' Same two rules as the contract list: linked to the KV contract when that parameter
            ' is set, otherwise in this rail category, released and not closed.
            If GetVariable("ID_VERTRAG_KOPF") <> "" Then
                BitValid = "SELECT VERTRAG_KOPF.ID " _
                 & " FROM VERTRAG_KOPF_KV" _
                 & " INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF AND VERTRAG_KOPF.ID = " & ToSqlId(uchVertrag.ValueID) _
                 & " WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & ToSqlId(GetVariable("ID_VERTRAG_KOPF"))
            Else
                BitValid = "SELECT VERTRAG_KOPF.ID FROM VERTRAG_KOPF " _
                    & " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS AND T_KAT_ADRESS.ID_T_BAHN_KAT =0" & ID_T_BahnKat _
                     & " WHERE VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL" _
                     & " AND VERTRAG_KOPF.ID = " & ToSqlId(uchVertrag.ValueID)
            End If


            Dim table As DataTable = DorlaVex.C_Data.Table(BitValid)
            If table.Rows.Count > 0 Then
                RenewRouteGridWithAbrechnungsrelevant(uchVertrag.ValueID)
                Return
            End If

            ChangeBit(False)
            ChangeAbrechnungKMtoZero(True)
        End If

    End Sub
    ''' <summary>
    ''' Writes the same flag to every row, passing the row index as the handle.
    ''' </summary>
    Private Sub ChangeBit(BolOk As Boolean)
        For index As Integer = 0 To gvBahn.DataRowCount - 1
            gvBahn.SetRowCellValue(index, "IST_ABRECHNUNGSRELEVANT", BolOk)
        Next
        bolChange = True
    End Sub

    ''' <summary>
    ''' True when a non-billable row lies between two billable rows. For flags 1,0,1 the first row
    ''' sets indexTrue, the second sets indexFalseBefo, and the third returns True. Flags 1,1,0 and
    ''' 0,1,1 return False.
    ''' </summary>
    Private Function CheckIfFalseBetweenTreues() As Boolean
        CheckIfFalseBetweenTreues = False
        Dim indexTrue As Boolean = False
        Dim indexFalseBefo As Boolean = False

        For index As Integer = 0 To gvBahn.DataRowCount - 1
            Dim RelevantVal As Boolean = gvBahn.GetRowCellValue(index, "IST_ABRECHNUNGSRELEVANT")
            If RelevantVal Then
                If Not indexTrue Then indexTrue = True
                If indexFalseBefo Then
                    Return True
                End If
            Else
                If indexTrue Then indexFalseBefo = True
            End If
        Next
    End Function
    ''' <summary>
    ''' Marks a row billable only if its station is listed for this contract in
    ''' VERTRAG_KOPF_BAHN_STATION. Every other row ends with flag 0 and billable km 0.
    ''' </summary>
    Private Sub RenewRouteGridWithAbrechnungsrelevant(ID_VERTRAG As Integer)
        ' Reads saved details of this header whose CIM_EVU row already references the contract.
        ' Stations not yet saved, or saved under another contract, find no match and stay
        ' non-billable.
        Dim VertragRelevanteBahnStation As DataTable = DorlaVex.C_Data.Table("SELECT TED.ID_T_BAHN_STATION,CASE WHEN VERTRAG_KOPF_BAHN_STATION.ID IS NOT NULL THEN 1 ELSE 0 END as IST_ABRECHNUNGSRELEVANT" _
                                                                               & " FROM CIM_EVU_DETAIL TED " _
                                                                               & " LEFT JOIN CIM_EVU ON CIM_EVU.ID = TED.ID_CIM_EVU " _
                                                                               & " INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = CIM_EVU.ID_VERTRAG_KOPF AND VERTRAG_KOPF.ID =0" & ID_VERTRAG _
                                                                               & " LEFT JOIN VERTRAG_KOPF_BAHN_STATION ON VERTRAG_KOPF_BAHN_STATION.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID AND VERTRAG_KOPF_BAHN_STATION.ID_T_BAHN_STATION = TED.ID_T_BAHN_STATION " _
                                                                                & " WHERE CIM_EVU.ID_CIM_KOPF =0" & Id_Kopf _
                                                                                & " ORDER BY TED.ID")
        For index = 0 To gvBahn.DataRowCount - 1
            gvBahn.SetRowCellValue(index, "KM_ABRECHENBAR", 0)
            gvBahn.SetRowCellValue(index, "IST_ABRECHNUNGSRELEVANT", 0)
            For vindex As Integer = 0 To VertragRelevanteBahnStation.Rows.Count - 1

                If Not IsDBNull(gvBahn.GetRowCellValue(index, "ID_T_BAHN_STATION")) _
                   AndAlso VertragRelevanteBahnStation.Rows(vindex)("ID_T_BAHN_STATION") = gvBahn.GetRowCellValue(index, "ID_T_BAHN_STATION") _
                   AndAlso VertragRelevanteBahnStation.Rows(vindex)("IST_ABRECHNUNGSRELEVANT").ToString = "1" Then


                    ' A billable row without KM gets billable km 0.
                    gvBahn.SetRowCellValue(index, "KM_ABRECHENBAR", If(gvBahn.GetRowCellValue(index, "KM").ToString <> "", gvBahn.GetRowCellValue(index, "KM"), 0))
                    gvBahn.SetRowCellValue(index, "IST_ABRECHNUNGSRELEVANT", 1)
                    Exit For
                End If
            Next
        Next

        VertragRelevanteBahnStation = Nothing
        bolChange = True
    End Sub
    ''' <summary>
    ''' BolZero True sets billable km to 0 on all rows. Otherwise each row gets KM when flagged, 0
    ''' when not flagged, and 0 when KM is empty.
    ''' </summary>
    Private Sub ChangeAbrechnungKMtoZero(BolZero As Boolean)
        Dim strBahn As String = 0
        For index As Integer = 0 To gvBahn.DataRowCount - 1

            If Not BolZero Then
                strBahn = If(IsDBNull(gvBahn.GetRowCellValue(index, "KM")), "", If(CBool(gvBahn.GetRowCellValue(index, "IST_ABRECHNUNGSRELEVANT")), gvBahn.GetRowCellValue(index, "KM"), 0))
            Else
                strBahn = 0
            End If
            gvBahn.SetRowCellValue(index, "KM_ABRECHENBAR", If(strBahn = "", 0, strBahn))

        Next
        bolChange = True
    End Sub


    ''' <summary>
    ''' Returns the first price by ORDNUNG for the contract and transport means whose km range
    ''' contains the total billable km. The rule must apply to a route station or to no station, and
    ''' must still be valid on the issue date. Returns "" when either ID is missing or nothing
    ''' matches.
    ''' </summary>
    Private Function GetPreis(ID_Vertrag As String, ID_Transportmittel As String, Ausstellungsdatum As String) As String
        Dim Preis As String = ""
        If ID_Transportmittel = "" Or ID_Vertrag = "" Then
            Return Preis
        End If

        Dim strBahn As String = ""
        Dim strKM As Integer = 0

        ' The total is held in an Integer, so fractional kilometres are rounded away. A route of
        ' 80 and 50 billable km gives 130, which selects a row with KM_VON 101 and KM_BIS 200.
        For index As Integer = 0 To gvBahn.DataRowCount - 1
            strKM += If(IsDBNull(gvBahn.GetRowCellValue(index, "KM_ABRECHENBAR")), 0, gvBahn.GetRowCellValue(index, "KM_ABRECHENBAR"))
            strBahn &= If(strBahn = "", "", ",") & If(IsDBNull(gvBahn.GetRowCellValue(index, "ID_T_BAHN_STATION")), "0", gvBahn.GetRowCellValue(index, "ID_T_BAHN_STATION"))
        Next

        Dim GueltigBis As String = CalbeTra.c_format.TransDate_toSQL(Ausstellungsdatum)

        ' A rule without DATUM_GUELTIG_BIS falls back to the issue date, and to GETDATE() when
        ' that is null too, so it stays applicable. With an empty route the station condition is
        ' omitted and the total is 0.
        Dim table As DataTable = DorlaVex.C_Data.Table(" SELECT TOP 1 VERTRAG_PREIS_BAHN.PREIS " _
                          & " FROM VERTRAG_PREIS_BAHN WHERE VERTRAG_PREIS_BAHN.ID_VERTRAG = " & ToSqlId(ID_Vertrag) _
                          & " AND VERTRAG_PREIS_BAHN.ID_T_TRANSPORTMITTEL = " & ToSqlId(ID_Transportmittel) _
                          & " AND VERTRAG_PREIS_BAHN.KM_VON <= " & strKM _
                          & " AND VERTRAG_PREIS_BAHN.KM_BIS >= " & strKM _
                          & If(strBahn = "", "", " AND (VERTRAG_PREIS_BAHN.ID_T_BAHN_STATION IN (0" & Trim(strBahn) & ") OR VERTRAG_PREIS_BAHN.ID_T_BAHN_STATION IS NULL)") _
                          & " AND CONVERT(DATE, ISNULL(ISNULL(VERTRAG_PREIS_BAHN.DATUM_GUELTIG_BIS," & GueltigBis & "),GETDATE()),104) >= CONVERT(DATE,ISNULL( " & GueltigBis & ",GETDATE()),104)" _
                          & " ORDER BY ORDNUNG")

        If table.Rows.Count > 0 Then
            If Not IsDBNull(table.Rows(0).Item(0)) Then
                Preis = table.Rows(0).Item(0).ToString
            End If
        End If
        table = Nothing

        Return Preis
    End Function

    ''' <summary>
    ''' Stores in each station row the distance of the leg ending there. For stations A, B, C the KM
    ''' values are 0, dist(A,B) and dist(B,C). Rows without a station are skipped, both as targets
    ''' and as starting points.
    ''' </summary>
    Private Sub FillKM()
        Dim iNewKM As String
        Dim gridBahnFromIDVal As Integer = 0
        Dim gridBahnToIDVal As Integer = 0
        Dim rSendung As New SoltaRo.C_CIMComm
        For index As Integer = 0 To gvBahn.DataRowCount - 1

            iNewKM = ""

            gridBahnToIDVal = If(IsDBNull(gvBahn.GetRowCellValue(index, "ID_T_BAHN_STATION")), 0, gvBahn.GetRowCellValue(index, "ID_T_BAHN_STATION"))
            If gridBahnToIDVal > 0 Then
                ' The first row starts the route, so its leg is 0.
                If index = 0 Then
                    iNewKM = 0
                Else
                    ' Searches backwards for the nearest earlier row that has a station. If none
                    ' exists, KM stays empty and is written as DBNull.
                    For index2 As Integer = index - 1 To 0 Step -1
                        If Not IsDBNull(gvBahn.GetRowCellValue(index2, "ID_T_BAHN_STATION")) Then
                            gridBahnFromIDVal = gvBahn.GetRowCellValue(index2, "ID_T_BAHN_STATION")
                            If gridBahnFromIDVal > 0 Then
                                iNewKM = SoltaRo.C_CIMComm.CalculateKM(gridBahnFromIDVal, gridBahnToIDVal)
                                Exit For
                            End If
                        End If
                    Next

                End If

                gvBahn.SetRowCellValue(index, "KM", If(iNewKM <> "", iNewKM, System.DBNull.Value))
            End If
        Next

        ' Billable kilometres are recomputed from the new KM values and zeroed if the flags have a
        ' gap.
        ChangeAbrechnungKMtoZero(CheckIfFalseBetweenTreues())

    End Sub
End Class
