' User control that lists the piles ("Polter") belonging to the header in IdHabKopf in a
' DevExpress grid and reports focus changes and double-clicks through OnCustomAction. Init loads
' texts, leaves edit mode and binds data; RefreshData reloads the table and restores focus, and
' the layout methods save, load or reset the grid layout. gvPolterdaten.Tag is shared state:
' RefreshData sets it to False while rebinding so the focus handler stays silent, then sets it to
' True. OnActionDelete checks what is linked to a pile before deleting it and its HAB rows in one
' transaction.
Imports MidetorLocCore
Imports DorlaVex
Imports LanviVo
Imports LanreTo

Public Class ucGridPolter

    ''' <summary>
    ''' Raised with the focused ID (0 when no row is focused) and an action string, either
    ''' "FOCUSED_ROW_CHANGED" or "GRID_DOUBLE_CLICK".
    ''' </summary>
    Public Event OnCustomAction As LanreTo.DataAction

    Private cl_ColumnCaptionHab As New C_ColumnCaptionHab

    ''' <summary>
    ''' Hidden from designer serialization, so the form designer writes no value into
    ''' InitializeComponent. The pile query is keyed on this value.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public IdHabKopf As Integer
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean
    ''' <summary>
    ''' True blocks leaving the focused row in BeforeLeaveRow and is passed, negated, to the
    ''' popup-menu helper.
    ''' </summary>
    Private Property IsEditMode As Boolean
    Private ColString2 As Collection = Nothing
    ''' <summary>
    ''' Stays Nothing until RefreshData runs, which is what the DataSource property checks.
    ''' </summary>
    Private _dtSource As DataTable

#Region "Public Function & Sub"
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub Init()
        ColString2 = C_Loc.LoadColString(2, "489,490,491,494,497,498,501,502,571,4476,4477,4478,4479,4480,4481,576,573,563,566,1374,1375,479,564,565,2077,924,2102,2259,2258,4533,2821,2822,2823,4392,4393,2824,2825,2826,4388,4389,2827,2828,2829,4390,4391,2830,2831,2832,4394,4395,2818,2819,2820,4381,4382,4383,4385,4386,4387,4384", "")

        EnableButtons(True)

        ' Passing 0 means no row is asked to get focus; RefreshData then raises the focus event
        ' itself, so listeners are told about the first state.
        RefreshData(0)
    End Sub

    Public Sub EnableButtons(ByVal pValue As Boolean)
        ' Inverted flag: EnableButtons(True) ends edit mode, EnableButtons(False) starts it.
        IsEditMode = Not (pValue)
    End Sub

    Public ReadOnly Property FocusedID As Integer
        Get
            If gvPolterdaten.FocusedRowHandle >= 0 Then
                ' Prefixing "0" turns an empty cell into 0 and leaves a number as it is, e.g. "0"
                ' & "42" = "042" gives 42.
                Return CType("0" & gvPolterdaten.GetFocusedRowCellValue("ID").ToString, Integer)
            End If
            Return 0
        End Get
    End Property

    Public ReadOnly Property DataSource As DataTable
        Get
            If _dtSource Is Nothing Then
                ' Before the first RefreshData, each read runs the query again and nothing is
                ' cached.
                Return c_hab.GetPolterDatasource(IdHabKopf)
            Else
                Return _dtSource
            End If
        End Get
    End Property

    Public Function OnActionDelete() As Boolean
        Dim colString As Collection = C_Loc.LoadColString(0, "1842,1179", "")
        Dim id As Integer = 0

        If gvPolterdaten.FocusedRowHandle >= 0 Then
            id = CInt(gvPolterdaten.GetDataRow(gvPolterdaten.FocusedRowHandle)("ID").ToString)
        End If

        ' Returns one row per pile: its number, the count of its HAB rows and comma lists of
        ' linked invoice numbers, offer numbers and BM names. STUFF(..., 1, 2, '') removes the
        ' leading ", ". An id with no matching pile returns no rows.
        Dim dtCheck As DataTable = C_Data.Table("SELECT POLTER.NUMMER,COUNT(HAB.ID) As CNT,STUFF((SELECT ', ' + RECH_KOPF.NUMMER FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF INNER JOIN HAB ON HAB.ID = RECH_HOLZ_HAB.ID_HAB WHERE HAB.ID_POLTER = " & id & " GROUP BY RECH_KOPF.NUMMER ORDER BY RECH_KOPF.NUMMER FOR XML PATH('')), 1, 2, '') AS RECHNR,STUFF((SELECT ', ' + ANGEBOT_KOPF.NUMMER FROM ANGEBOT_KOPF INNER JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_KOPF.ID = ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF INNER JOIN HAB ON HAB.ID = ANGEBOT_HOLZ_HAB.ID_HAB WHERE HAB.ID_POLTER = " & id & " GROUP BY ANGEBOT_KOPF.NUMMER ORDER BY ANGEBOT_KOPF.NUMMER FOR XML PATH('')), 1, 2, '') AS ANGEBOTNR,STUFF((SELECT ', ' + BM_KOPF.NAME FROM BM_KOPF INNER JOIN BM_HAB ON BM_KOPF.ID = BM_HAB.ID_BM_KOPF INNER JOIN HAB ON HAB.ID = BM_HAB.ID_HAB WHERE HAB.ID_POLTER = " & id & " GROUP BY BM_KOPF.NAME ORDER BY BM_KOPF.NAME FOR XML PATH('')), 1, 2, '') AS BMNR FROM POLTER LEFT JOIN HAB ON HAB.ID_POLTER = POLTER.ID WHERE POLTER.ID = " & id & " GROUP BY POLTER.NUMMER")
        ' No row, e.g. id 0 when nothing is focused, means nothing can be deleted.
        If dtCheck.Rows.Count = 0 Then Return False

        ' Links block deletion in this order: invoices, then offers, then BM; only the first match
        ' is reported.
        If dtCheck.Rows(0)("RECHNR").ToString <> "" Then
            C_MssgBox.Meldung("FE-HE-07{" & dtCheck.Rows(0)("NUMMER") & "}{" & dtCheck.Rows(0)("RECHNR").ToString & "}", ucMssgBoxTyp.Critical, "", "")
            Return False
        ElseIf dtCheck.Rows(0)("ANGEBOTNR").ToString <> "" Then
            C_MssgBox.Meldung("FE-HE-24{" & dtCheck.Rows(0)("NUMMER") & "}{" & colString("1179") & "}{" & dtCheck.Rows(0)("ANGEBOTNR").ToString & "}", ucMssgBoxTyp.Critical, "", "")
            Return False
        ElseIf dtCheck.Rows(0)("BMNR").ToString <> "" Then
            C_MssgBox.Meldung("FE-HE-24{" & dtCheck.Rows(0)("NUMMER") & "}{" & colString("1842") & "}{" & dtCheck.Rows(0)("BMNR").ToString & "}", ucMssgBoxTyp.Critical, "", "")
            Return False
        ElseIf dtCheck.Rows(0)("CNT") > 0 AndAlso C_MssgBox.Meldung("SI-HE-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then
            Return False
        ElseIf dtCheck.Rows(0)("CNT") = 0 AndAlso C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then
            Return False
        Else
            dtCheck = Nothing

            C_Data.BeginTransaction()
            Try
                ' HAB rows are removed one by one before the pile, all inside the same
                ' transaction, so a failure on any of them leaves everything in place.
                Dim dtHab As DataTable = C_Data.Table("SELECT ID FROM HAB WHERE ID_POLTER = " & id)
                For i As Integer = 0 To dtHab.Rows.Count - 1
                    C_Data.ExecuteSQL("midetor_HAB_DEL", New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("ID", dtHab.Rows(i)("ID")), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})
                Next
                dtHab = Nothing

                C_Data.ExecuteSQL("midetor_HAB_POLTER_DEL", New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("ID", id), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})

                C_Data.Commit()
            Catch ex As Exception
                ' Rollback comes before the message so the database is restored even while the
                ' dialog is open.
                C_Data.Rollback()
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                Return False
            End Try

            ' The database is already committed; this only removes the row from the bound table so
            ' the grid moves focus to a neighbour.
            gvPolterdaten.GetFocusedDataRow().Delete()
            ' Lets the grid apply the deletion and the new focus before the focused row is read
            ' again.
            Application.DoEvents()

            Dim row As DataRow = gvPolterdaten.GetDataRow(gvPolterdaten.FocusedRowHandle)
            ' A negative handle means the grid is now empty, so 0 is passed and RefreshData
            ' focuses nothing.
            If gvPolterdaten.FocusedRowHandle < 0 Then
                id = 0
            Else
                id = CInt(row("ID").ToString)
            End If
            row = Nothing

            RefreshData(id)
            Return True
        End If
    End Function

    Public Function FocusGridRow(ByVal pIdItem As Integer) As Boolean
        Dim rowIndex As Integer

        ' rowIndex is still 0 here, so the search starts at the first row handle; Integer.MinValue
        ' comes back when no row shows that ID.
        rowIndex = gvPolterdaten.LocateByDisplayText(rowIndex, gvPolterdaten.Columns("ID"), CStr(pIdItem))
        ' Returns True only when focus actually moved; a missing ID or the row already focused
        ' both give False.
        If rowIndex <> Integer.MinValue AndAlso rowIndex <> gvPolterdaten.FocusedRowHandle Then
            gvPolterdaten.FocusedRowHandle = rowIndex
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub InitGridColumn()
        Dim bolVisible As Boolean

        For i As Integer = 0 To gvPolterdaten.Columns.Count - 1
            bolVisible = gvPolterdaten.Columns(i).Visible

            ' ColumnCaptionPolter runs for every column, because AndAlso evaluates it first; the
            ' visibility change only applies to columns that are already hidden.
            If cl_ColumnCaptionHab.ColumnCaptionPolter(gvPolterdaten.Columns(i)) AndAlso Not bolVisible Then
                gvPolterdaten.Columns(i).Visible = False
            End If
        Next
    End Sub

    Public Sub SetDefaultColumn()
        ' Field names handed to SetDefaultColumns, as used by loaddxNull when a layout is reset.
        Dim listID_COLS As New List(Of String) From {"NUMMER"}
        listID_COLS.Add("DATUM_POLTER")
        listID_COLS.Add("LAGERPLATZ")
        listID_COLS.Add("T_ABFUHRSTATUS_LANG")
        listID_COLS.Add("T_WEGEZUSTAND_LANG")
        listID_COLS.Add("SUM_HAB_KUBATUR")
        listID_COLS.Add("SUM_HAB_STK")
        listID_COLS.Add("LATITUDE")
        listID_COLS.Add("LONGITUDE")
        listID_COLS.Add("IST_HOLZSCHUTZ")
        listID_COLS.Add("T_GEMEINDE_LANG")

        listID_COLS.Add("HS_K_N")
        listID_COLS.Add("HA_K_N")
        listID_COLS.Add("GKL_K_N")
        listID_COLS.Add("STKL_K_N")
        listID_COLS.Add("LAENGE_N")

        cl_ColumnCaptionHab.SetDefaultColumns(gvPolterdaten, listID_COLS)
    End Sub

    Public Function RefreshData(Optional ByVal pSelId As Integer = -1) As DataTable

        ' Default -1 means "keep the current row": the focused row's ID is read before rebinding
        ' replaces the rows.
        If pSelId < 0 Then
            If gvPolterdaten.FocusedRowHandle >= 0 Then
                pSelId = CType("0" & gvPolterdaten.GetDataRow(gvPolterdaten.FocusedRowHandle)("ID").ToString, Integer)
            Else
                ' With no focused row and an empty grid, listeners are told now, while Tag still
                ' holds its previous value.
                If gvPolterdaten.DataRowCount = 0 Then
                    gvPolterdaten_FocusedRowChanged(gvPolterdaten, Nothing)
                End If
            End If
        End If

        _dtSource = c_hab.GetPolterDatasource(IdHabKopf)

        ' Tag False silences gvPolterdaten_FocusedRowChanged while the new table is bound, so no
        ' focus event is raised for rows that are about to be replaced.
        gvPolterdaten.Tag = False
        gcPolterdaten.DataSource = _dtSource
        gvPolterdaten.Tag = True

        With gvPolterdaten
            For i As Integer = 0 To .Columns.Count - 1
                cl_ColumnCaptionHab.ColumnCaptionPolter(.Columns(i))
            Next


            ' Creates the grid columns now, so the ID column exists for LocateByDisplayText below.
            gcPolterdaten.ForceInitialize()
            gvPolterdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        End With

        Dim bolFocusRowChanged As Boolean = False
        Dim rowIndex As Integer

        If pSelId <> 0 Then
            rowIndex = gvPolterdaten.LocateByDisplayText(rowIndex, gvPolterdaten.Columns("ID"), pSelId.ToString)
            If rowIndex <> Integer.MinValue Then
                ' If focus moves to a different handle, the grid raises FocusedRowChanged itself
                ' (Tag is True again). Example: ID 17 moves from handle 5 to handle 3, so one
                ' event fires.
                bolFocusRowChanged = gvPolterdaten.FocusedRowHandle <> rowIndex
                gvPolterdaten.FocusedRowHandle = rowIndex
            End If
        End If

        ' When focus did not move, e.g. the same handle or the ID was not found, the handler is
        ' called directly, so listeners get one notification either way.
        If Not bolFocusRowChanged Then
            gvPolterdaten_FocusedRowChanged(gvPolterdaten, Nothing)
        End If

        ' Callers get a copy, so changing it does not change the table bound to the grid.
        Return _dtSource.Copy
    End Function

    Public Function SaveDxModel() As IO.Stream
        Dim DX_Stream As IO.Stream = New IO.MemoryStream
        ' The stream is left positioned after the written layout; a reader must seek back to the
        ' start before reading it.
        gcPolterdaten.MainView.SaveLayoutToStream(DX_Stream, DevExpress.Utils.OptionsLayoutBase.FullLayout)
        Return DX_Stream
    End Function

    Public Function ChangeDxModel(ByVal ID_MODEL As Integer) As Boolean
        Dim id As Integer = 0
        If gcPolterdaten.Visible = True Then
            ' Takes the first selected row with a non-negative handle, which skips group rows, so
            ' that row can get focus again after the columns are rebuilt.
            For i As Integer = 0 To gvPolterdaten.SelectedRowsCount - 1
                If gvPolterdaten.GetSelectedRows(i) >= 0 Then
                    id = gvPolterdaten.GetDataRow(gvPolterdaten.GetSelectedRows(i))("ID")
                    Exit For
                End If
            Next
        End If
        ' Clearing the columns makes RefreshData create them again from the new table before the
        ' layout is applied.
        gvPolterdaten.Columns.Clear()


        RefreshData(id)

        LoadDxModel(ID_MODEL, True)
        Return True
    End Function

    Public Function LoadDxModel(ByVal ID_MODEL As Integer, ByVal bolAllowReset As Boolean) As Boolean
        Try
            ' Evaluates as (Not loaded) And bolAllowReset: a failed load is reset only when reset
            ' is allowed; otherwise it falls to Else and still returns True.
            If Not New C_DxModel().GridModelLoad(gcPolterdaten, Nothing, CStr(ID_MODEL), True) And bolAllowReset = True Then
                loaddxNull()
            Else
                With gvPolterdaten
                    For i As Integer = .Columns.Count - 1 To 0 Step -1
                        cl_ColumnCaptionHab.ColumnCaptionPolter(.Columns(i))
                    Next

                End With
                Return True
            End If
        Catch ex As Exception
            ' Any exception resets the layout, even when bolAllowReset is False, and the method
            ' returns False.
            loaddxNull()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Puts the grid back to a default layout: grouping, filters, sorting, selection and summaries
    ''' are cleared, columns are sized to fit their content, and only columns for which
    ''' ColumnCaptionPolter returns True are shown.
    ''' </summary>
    Private Sub loaddxNull()
        With gvPolterdaten
            .ClearGrouping()
            .ClearColumnsFilter()
            .ClearSorting()
            .ClearSelection()
            .ClearColumnErrors()
            .ClearDocument()
            .GroupSummary.Clear()
            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).Summary.Clear()
                .Columns(i).BestFit()

                If cl_ColumnCaptionHab.ColumnCaptionPolter(.Columns(i)) = True Then
                    .Columns(i).Visible = True
                Else
                    .Columns(i).Visible = False
                    ' A hidden column is also removed from the customization form, so the user
                    ' cannot show it again.
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next

            .OptionsView.ColumnAutoWidth = False
        End With
        SetDefaultColumn()
    End Sub
#End Region

#Region "Grid-Events"
    Private Sub gvPolterdaten_RowCountChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvPolterdaten.RowCountChanged
        ' A negative handle gives no data row, so nothing is reported while the grid is empty or a
        ' group row is focused.
        If IsNothing(gvPolterdaten.GetDataRow(gvPolterdaten.FocusedRowHandle)) Then Exit Sub
        gvPolterdaten_FocusedRowChanged(gvPolterdaten, Nothing)
    End Sub

    Private Sub gvPolterdaten_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvPolterdaten.FocusedRowChanged
        ' Not applies to the whole comparison, so the event fires only when Tag is True; Tag False
        ' (during rebinding) or Nothing (before the first bind) suppresses it.
        If Not If(gvPolterdaten.Tag, False) = False Then
            RaiseEvent OnCustomAction(FocusedID, "FOCUSED_ROW_CHANGED")
        End If
    End Sub

    Private Sub gvPolterdaten_DoubleClick(sender As Object, e As EventArgs) Handles gvPolterdaten.DoubleClick
        RaiseEvent OnCustomAction(FocusedID, "GRID_DOUBLE_CLICK")
    End Sub

    Private Sub gvPolterdaten_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvPolterdaten.BeforeLeaveRow
        ' In edit mode the user cannot leave the row being edited.
        e.Allow = Not IsEditMode
    End Sub

    Private Sub gvPolterdaten_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvPolterdaten.PopupMenuShowing
        JalviVia.C_GridDX.AllMenuInVisible(e, Not IsEditMode)
    End Sub
#End Region

End Class
