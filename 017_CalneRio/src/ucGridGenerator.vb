' A user control that lists the records of one node tag in a DevExpress grid with columns the user
' can choose. Init stores the view and node tag, loads the default column IDs, the user's last
' column IDs and the module's column catalog, then calls RefreshData. RefreshData turns the column
' IDs into a SELECT … FROM … WHERE … GROUP BY query through C_Gen, loads it with C_Data.Table and
' formats each grid column. ShowColumns lets the user pick columns, refreshes, and stores the
' choice per user under getUnigName, or rolls back when the query fails. Focus changes raise
' OnCustomAction with the focused row's ID.
Imports System.Runtime.InteropServices
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraFilterEditor
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Microsoft.Data.SqlClient
Imports DorlaVex.C_Data
Imports LanviVo
Imports MidetorNGgen
Imports CalbeTra
Imports JalviVia
Imports ValvaLia

Partial Class ucGridGenerator

    ''' <summary>
    ''' ViewName and NodeTag together form the key from getUnigName; NodeTag also selects the column
    ''' catalog, query type and default columns.
    ''' </summary>
    Dim NodeTag As String, ViewName As String
    ''' <summary>
    ''' Column catalog of the node tag; it must be filled before RefreshData, which matches column
    ''' IDs against it.
    ''' </summary>
    Dim cbMain As ModuleConfig
    ''' <summary>
    ''' Semicolon-separated fallback column IDs, used whenever the user has no saved choice in
    ''' ColumnIDs.
    ''' </summary>
    Dim defColumnIDs As String
    ''' <summary>
    ''' A non-empty MainFrom replaces the FROM/WHERE normally taken from C_Selection; ColumnIDs is
    ''' the user's saved semicolon-separated choice.
    ''' </summary>
    Dim MainFrom As String, MainWhere As String, ColumnIDs As String
    ''' <summary>
    ''' The inverse of the last value passed to EnableButtons.
    ''' </summary>
    Dim isEditMode As Boolean
    Dim gvMem As C_GridView_Menu
    ''' <summary>
    ''' Set by RefreshData when the query throws; ShowColumns reads it to restore the previous
    ''' column choice.
    ''' </summary>
    Dim refreshFailed As Boolean


    ''' <summary>
    ''' Raised with the focused row's ID and the action "FOCUSEDROWCHANGED".
    ''' </summary>
    Public Event OnCustomAction As LanreTo.DataAction


    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub


    Public ReadOnly Property IdItem As Integer
        Get
            ' Returns 0 when no data row is focused.
            Return getGridFocusedRowId()
        End Get
    End Property

    ''' <summary>
    ''' Set this before Init; otherwise Init loads the node tag's defaults instead.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property SetDefaultColumnIds As String
        Set(value As String)
            defColumnIDs = value
        End Set
    End Property

    Public ReadOnly Property Grid As GridControl
        Get
            Return gcData
        End Get
    End Property


    Public Sub Init(ByVal pViewName As String, ByVal pNodeTag As String, Optional ByVal pMainFrom As String = "", Optional ByVal pMainWhere As String = "")
        ViewName = pViewName
        NodeTag = pNodeTag
        MainFrom = pMainFrom
        MainWhere = pMainWhere

        ' The list falls back to "1" so at least column 1 is always requested.
        If defColumnIDs = "" Then
            defColumnIDs = Join(C_Gen.SetDefaultColumn(NodeTag).ToArray, ";")
            If defColumnIDs = "" Then defColumnIDs = "1"
        End If

        'Letzt eingestellte Spalten-IDs
        ColumnIDs = c_LetzteWerte.getTextUser(getUnigName, C_SharedData.ID_User)

        'Wertelabel
        cbMain = C_Gen.FillModuleColumns(NodeTag, "")

        ' Created before EnableButtons, which calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvData)

        EnableButtons(True)
        RefreshData(0)

        '//Set Form Position
        C_Position.LoadFormDX(getUnigName, gcData)

    End Sub

    Public Sub SetMainContidtion(ByVal pMainFrom As String, ByVal pMainWhere As String)
        MainFrom = pMainFrom
        MainWhere = pMainWhere
        ' An empty pMainFrom makes the refresh take FROM/WHERE from C_Selection again.
        RefreshData(0)
    End Sub

    Public Function Close() As Boolean
        '//Save Form Position
        C_Position.SaveFormDX(getUnigName, gcData)
        ' Returns True in every case once the layout is saved.
        Return True
    End Function


    Public Sub EnableButtons(pValue As Boolean)
        isEditMode = Not pValue
        gvMem.SetValue(pValue)
    End Sub


    ''' <summary>
    ''' Returns Nothing in every case; the loaded table is reached only through gcData.DataSource.
    ''' </summary>
    Public Function RefreshData(Optional ByVal selID As Integer = Nothing) As DataTable
        Dim strSelect As String = "", strGroupBy As String = ""
        Dim ColName As String = "", strOrderBy As String = ""

        Dim Typ As String = C_Gen.TypGen(NodeTag)

        Dim blExpandOnGrDatasource As Boolean = True
        Dim strFrom As String = "", strWhere As String = ""

        ' Without a caller-supplied FROM, C_Selection builds FROM and WHERE from the node tag and
        ' the current ACL.
        If MainFrom = "" Then
            C_Selection.MainFromWhere(NodeTag, strFrom, strWhere, C_SharedData.ID_ACL)
        Else
            strFrom = MainFrom
            strWhere = MainWhere
        End If

        Dim curDefColumnIDs As String

        curDefColumnIDs = ColumnIDs

        If curDefColumnIDs = "" Then curDefColumnIDs = Me.defColumnIDs

        Dim liColumnIDs As List(Of String) = curDefColumnIDs.Split(";").ToList
        liColumnIDs = liColumnIDs.Distinct.ToList
        ' Column 1 is forced in at the front when missing, e.g. "5;3;5" becomes 1, 5, 3 after
        ' removing duplicates.
        If Not liColumnIDs.Contains("1") Then liColumnIDs.Insert(0, "1")

        Dim alColumn As New ArrayList


        ' Keeps the order of the ID list; IDs not found in cbMain are dropped, and each hit stores
        ' ID, caption and the format text filled in by GetColumn.
        For j As Integer = 0 To liColumnIDs.Count - 1
            For i = 0 To cbMain.Columns.Count - 1
                If liColumnIDs(j).ToString = cbMain.Columns(i).ColumnID.ToString Then
                    Dim curString As String = ""
                    C_Gen.GetColumn(Typ, cbMain.Columns(i).ColumnID, False, False, curString)
                    alColumn.Add(New Object() {cbMain.Columns(i).ColumnID, cbMain.Columns(i).Caption, curString})
                    Exit For
                End If
            Next
        Next

        For i As Integer = 0 To alColumn.Count - 1

            Dim strCol As String = MidetorNGgen.C_Gen.GetColumn(Typ, CInt(alColumn(i)(0)), False, False)
            Dim strColAg As String = MidetorNGgen.C_Gen.GetColumn(Typ, CInt(alColumn(i)(0)), True, False)

            ' When the plain and aggregated expressions differ, both get an alias so the result
            ' column has a stable name, e.g. the third column becomes AGR2.
            If strCol <> strColAg Then
                If Typ = "ZEIT" And alColumn(i)(0) = 1 Then
                    strCol = strCol
                    strColAg = strColAg & " AS ID"
                Else
                    strCol &= " AS AGR" & i
                    strColAg &= " AS AGR" & i
                End If
            End If

            ColName = C_Gen.GetColumn(Typ, CInt(alColumn(i)(0)), blExpandOnGrDatasource, False)

            ' An unknown column becomes a literal such as '!!!ZEIT = 7!!!', so the query still
            ' runs and the gap shows in the grid.
            If ColName = "" Then
                ColName = String.Format("'!!!{0} = {1}!!!'", Typ, alColumn(i)(0))
            Else
                ColName = IIf(blExpandOnGrDatasource, strColAg, strCol)
            End If

            strSelect = C_Gen.InsertToStr(strSelect, ColName)

            ' Each column may add its own joins to the FROM clause.
            strFrom = C_Gen.GetFrom(Typ, CInt(alColumn(i)(0)), strFrom)

            strGroupBy = C_Gen.InsertToStr2(strGroupBy, C_Gen.GetColumn(Typ, CInt(alColumn(i)(0)), blExpandOnGrDatasource, True))

        Next

        ' WHERE and GROUP BY are added only when not empty.
        ColName = "SELECT " & strSelect &
            " FROM " & strFrom &
            If(strWhere = "", "", " WHERE " & strWhere) &
            If(Not blExpandOnGrDatasource Or strGroupBy = "", "", " GROUP BY " & strGroupBy) &
            If(strOrderBy = "", "", " ORDER BY " & strOrderBy)

        Dim dtData As DataTable
        refreshFailed = False

        ' On failure the SQL text is shown with the error and the grid keeps its old columns and
        ' data.
        Try
            dtData = DorlaVex.C_Data.Table(ColName)
        Catch ex As Exception
            refreshFailed = True
            C_MssgBox.ucMssgBox("Fehler in Datasource [" & NodeTag & "]" & vbNewLine & ex.Message & vbNewLine & vbNewLine & ColName, ucMssgBoxTyp.Information, "", "")
            Return Nothing
        End Try

        ' Clearing first and calling ForceInitialize make the grid create its columns from the new
        ' table, in SELECT order, so Columns(i) matches alColumn(i) below.
        gvData.Columns.Clear()
        gcData.DataSource = dtData

        gvData.ClearGrouping()
        gcData.ForceInitialize()
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False

        '//Set Default Columns
        With gvData
            For i As Integer = 0 To alColumn.Count - 1

                Dim fnc As String = alColumn(i)(0)
                ' The tag has the form "col{index}_{columnID}", e.g. "col2_17"; ShowColumns reads
                ' back the ID after the first underscore.
                .Columns(i).Tag = "col" & CStr(i) & "_" & fnc

                .Columns(i).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

                .Columns(i).OptionsColumn.AllowMove = True
                .Columns(i).Caption = alColumn(i)(1)
                C_GridDX.gvColumnFormat(.Columns(i), alColumn(i)(2))

            Next
        End With

        ' Init, SetMainContidtion and ShowColumns all pass 0, so focus is restored only when a
        ' caller passes a real ID.
        If selID <> Nothing Then
            'Alten Index wiederherstellen
            Dim curRow As Integer
            ' Searches the "ID" column for the display text; a miss returns Integer.MinValue and
            ' focus stays as it is.
            curRow = gvData.LocateByDisplayText(curRow, gvData.Columns("ID"), CStr(selID))
            If curRow <> Integer.MinValue Then gvData.FocusedRowHandle = curRow
        End If

        Return Nothing

    End Function


    Public Sub ShowColumns()

        Dim arsColumn As New ArrayList
        ' Only visible columns are collected, in the column collection's order, as the starting
        ' selection for the dialog.
        For i As Integer = 0 To gvData.Columns.Count - 1
            If gvData.Columns(i).Visible Then arsColumn.Add(Convert.ToInt32(Mid(gvData.Columns(i).Tag, InStr(gvData.Columns(i).Tag, "_") + 1)))
        Next

        Dim frm As New F_ColumnSelect
        If frm.Run(NodeTag, arsColumn, cbMain) Then

            Dim prevColumnIDs As String = ColumnIDs
            ColumnIDs = ""

            ' The dialog's result is joined with semicolons, e.g. 1, 5, 3 gives "1;5;3".
            For i = 0 To arsColumn.Count - 1
                ColumnIDs = ColumnIDs & If(ColumnIDs = "", "", ";") & arsColumn(i)
            Next

            gvData.Columns.Clear()
            RefreshData(0)

            ' A failing query restores and reloads the previous columns; the choice is saved for
            ' the user only after a successful refresh.
            If refreshFailed Then
                ColumnIDs = prevColumnIDs
                RefreshData(0)
            Else
                c_LetzteWerte.setTextUser(getUnigName, ColumnIDs, C_SharedData.ID_User)
            End If

            ' Runs backwards so removing a summary does not shift those still to be checked;
            ' summaries whose column no longer exists are dropped.
            For i As Integer = gvData.GroupSummary.Count - 1 To 0 Step -1
                If gvData.GroupSummary(i).FieldName <> "" Then
                    Dim curColName As String
                    curColName = gvData.GroupSummary(i).FieldName
                    If gvData.Columns(curColName) Is Nothing Then
                        gvData.GroupSummary.Remove(gvData.GroupSummary(i))
                    End If
                End If
            Next

            gvData.BestFitColumns()
        End If
        ' The dialog is disposed whether or not the user confirmed.
        frm.Dispose()

    End Sub


    '******************************************************************************
    '*  Name            :  getUnigName
    '*  Comment         :  Gibt unigen Name der Ansicht und des Typs zurück
    '******************************************************************************
    Private Function getUnigName() As String
        ' For example ViewName "Main" and NodeTag "ADR" give "GV_Main_ADR"; this key stores both
        ' the column choice and the grid layout.
        Return String.Format("GV_{0}_{1}", ViewName, NodeTag)
    End Function

    '******************************************************************************
    '*  Name            :  getGridFocusedRowId
    '*  Comment         :  Gets Id for Selected Grid
    '******************************************************************************
    Private Function getGridFocusedRowId() As Integer
        ' Negative handles are not data rows, so they yield 0 instead of reading the "ID" column.
        If gvData.FocusedRowHandle >= 0 Then
            getGridFocusedRowId = Convert.ToInt32(CalbeTra.c_format.to_decimal(gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString))
        Else
            getGridFocusedRowId = 0
        End If
    End Function


    Private Sub gvEUDR_DoubleClick(sender As Object, e As EventArgs) Handles gvData.DoubleClick

        If gvData.FocusedRowHandle >= 0 And Not isEditMode Then
        End If

    End Sub

    Private Sub gvEUDR_RowCountChanged(sender As Object, e As EventArgs) Handles gvData.RowCountChanged
        ' When the row count changes but the focused row still has data, listeners are told again,
        ' since the focus handle itself may not have changed.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvEUDR_FocusedRowChanged(gvData, Nothing)
        End If
    End Sub

    Private Sub gvEUDR_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged

        ' A gvData.Tag that converts to True suppresses the event; an empty Tag lets it through.
        If Not (If(gvData.Tag Is Nothing, False, CBool(gvData.Tag))) Then
            RaiseEvent OnCustomAction(getGridFocusedRowId, "FOCUSEDROWCHANGED")
        End If

    End Sub


End Class
