' Edits, per profile, how codes in an import map onto IDs of the program's lookup tables, using
' eight grids that all follow the same pattern. Run sets the captions, builds the profile menu
' through InitModelle and shows the form modally. Choosing a menu entry runs Model_Changed, which
' stores the profile ID in bsiModelle.Name and reloads every grid from its MODELS_IMP_T_ table.
' Run, Modelle_Show and Model_Changed all read the current profile from bsiModelle.Name, with a
' non-numeric name counting as 0. The models button rejects any row with an empty cell, then
' passes the grids as text from Models() to F_ModelsDX and rebuilds the menu afterwards.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio
Imports JaldeRio

Partial Public Class F_Imp_Zuord_WFP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private ReadOnly ColString As Collection
    ''' <summary>
    ''' ID_MODELS is both input and output. On entry it picks the profile to select in the menu.
    ''' After the modal dialog closes, it receives the ID then stored in bsiModelle.Name, or 0 if
    ''' that name is not numeric.
    ''' </summary>
    Public Sub Run(ByRef ID_MODELS As Integer)
        C_Loc.LoadFormStrings(Me, True)
        Dim [myClass] = New C_FormAction(Me)
        [myClass].InitCustomActionMenu()
        gvHabArt.ViewCaption = ColString.Item("431")
        gvHS.ViewCaption = ColString.Item("491")
        gvHA.ViewCaption = ColString.Item("487")
        gvGKL.ViewCaption = ColString.Item("495")
        gvSTKL.ViewCaption = ColString.Item("499")
        gvNA.ViewCaption = ColString.Item("340") 'Nutzungsart 
        gvKALAMITAET.ViewCaption = ColString.Item("949") 'Kalamitaet
        gvRINDE.ViewCaption = ColString.Item("515") 'Rinde
        ' InitModelle ends by calling Model_Changed, so all grids are filled before ShowDialog.
        ' bolLoad is cleared only after that first load.
        InitModelle(ID_MODELS)
        bolLoad = False
        Me.ShowDialog()
        ' Runs only after the dialog has closed, so it reflects the last profile chosen, or the
        ' one reselected after Modelle_Show.
        ID_MODELS = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
    End Sub

    ''' <summary>
    ''' Binds the grid to one profile's mapping rows, then walks the columns. The code column keeps
    ''' its defaults, the ID column gets a caption and a lookup editor filled from T_HABART, and any
    ''' other column is hidden. pIdModels is an Integer, so the WHERE clause always receives a plain
    ''' number.
    ''' </summary>
    Private Sub RefreshHabArt(pIdModels As Integer)
        Dim strSql As String = "SELECT HABART,ID_T_HABART FROM MODELS_IMP_T_HABART WHERE ID_MODELS = " & pIdModels.ToString
        gcHabArt.DataSource = C_Data.Table(strSql)
        With gvHabArt
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "HABART"
                    Case "ID_T_HABART"
                        ' The lookup offers only rows whose UNZULASSIG is null or 0, in LDNR
                        ' order. A stored ID that is excluded this way has no entry in the lookup
                        ' table.
                        strSql = "SELECT T_HABART.ID, T_HABART.LANG, LDNR FROM T_HABART WHERE ISNULL(T_HABART.UNZULASSIG,0)=0  ORDER BY LDNR"
                        .Columns(i).Caption = ColString.Item("431")
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(strSql))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as RefreshHabArt, for MODELS_IMP_T_HOZSORTE with code field HS and lookups from
    ''' T_HOLZSORTE, which also return KURZ.
    ''' </summary>
    Private Sub RefreshHS(pIdModels As Integer)
        Dim strSql As String = "SELECT HS,ID_T_HOLZSORTE FROM MODELS_IMP_T_HOZSORTE WHERE ID_MODELS = " & pIdModels.ToString
        gcHS.DataSource = C_Data.Table(strSql)
        With gvHS
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "HS"
                    Case "ID_T_HOLZSORTE"
                        strSql = "SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG, LDNR FROM T_HOLZSORTE WHERE ISNULL(T_HOLZSORTE.UNZULASSIG,0)=0  ORDER BY LDNR"
                        .Columns(i).Caption = ColString.Item("1503")
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(strSql))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' Same pattern for MODELS_IMP_T_HOZART, with code field HA and lookups from T_HOLZART.
    ''' </summary>
    Private Sub RefreshHA(pIdModels As Integer)
        Dim strSql As String = "SELECT HA,ID_T_HOLZART FROM MODELS_IMP_T_HOZART WHERE ID_MODELS = " & pIdModels.ToString
        gcHA.DataSource = C_Data.Table(strSql)
        With gvHA
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "HA"
                    Case "ID_T_HOLZART"
                        ' LDNR is used for ordering but not selected, so this lookup table holds
                        ' only ID, KURZ and LANG.
                        strSql = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG   FROM T_HOLZART " _
                               & " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 ORDER BY T_HOLZART.LDNR "
                        .Columns(i).Caption = ColString.Item("1504")
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(strSql))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same pattern for MODELS_IMP_T_GKL, with code field GKL and lookups from T_GKL.
    ''' </summary>
    Private Sub RefreshGKL(pIdModels As Integer)
        Dim strSql As String = "SELECT GKL,ID_T_GKL FROM MODELS_IMP_T_GKL WHERE ID_MODELS = " & pIdModels.ToString
        gcGKL.DataSource = C_Data.Table(strSql)
        With gvGKL
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "GKL"
                    Case "ID_T_GKL"
                        strSql = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG   FROM T_GKL " _
                               & " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 ORDER BY T_GKL.LDNR "
                        .Columns(i).Caption = ColString.Item("1505")
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(strSql))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same pattern for MODELS_IMP_T_STKL, with code field STKL and lookups from T_STKL.
    ''' </summary>
    Private Sub RefreshSTKL(pIdModels As Integer)
        Dim strSql As String = "SELECT STKL,ID_T_STKL FROM MODELS_IMP_T_STKL WHERE ID_MODELS = " & pIdModels.ToString
        gcSTKL.DataSource = C_Data.Table(strSql)
        With gvSTKL
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "STKL"
                    Case "ID_T_STKL"
                        strSql = " Select T_STKL.ID, T_STKL.KURZ,T_STKL.LANG   FROM T_STKL " _
                               & " WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 ORDER BY T_STKL.LDNR "
                        .Columns(i).Caption = ColString.Item("1506")
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(strSql))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' Same pattern for MODELS_IMP_T_NA; here the code field is NUTZ, not NA.
    ''' </summary>
    Private Sub RefreshNA(pIdModels As Integer)
        Dim strSql As String = "SELECT NUTZ,ID_T_NA FROM MODELS_IMP_T_NA WHERE ID_MODELS = " & pIdModels.ToString
        gcNA.DataSource = C_Data.Table(strSql)
        With gvNA
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "NUTZ"
                    Case "ID_T_NA"
                        strSql = "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG, LDNR FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0  ORDER BY LDNR"
                        .Columns(i).Caption = ColString.Item("1507")
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(strSql))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' Same pattern for MODELS_IMP_T_KALAMITAET, with code field KAL.
    ''' </summary>
    Private Sub RefreshKALAMITAET(pIdModels As Integer)
        Dim strSql As String = "SELECT KAL,ID_T_KALAMITAET FROM MODELS_IMP_T_KALAMITAET WHERE ID_MODELS = " & pIdModels.ToString
        gcKALAMITAET.DataSource = C_Data.Table(strSql)
        With gvKALAMITAET
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "KAL"
                    Case "ID_T_KALAMITAET"
                        strSql = "SELECT T_KALAMITAET.ID, T_KALAMITAET.KURZ,T_KALAMITAET.LANG, LDNR FROM T_KALAMITAET WHERE ISNULL(T_KALAMITAET.UNZULASSIG,0)=0  ORDER BY LDNR"
                        .Columns(i).Caption = ColString.Item("1508")
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(strSql))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same pattern for MODELS_IMP_T_RINDENKENNZ, with code field ENTR and lookups from
    ''' T_RINDENKENNZ.
    ''' </summary>
    Private Sub RefreshRINDE(pIdModels As Integer)
        Dim strSql As String = "SELECT ENTR,ID_T_RINDENKENNZ FROM MODELS_IMP_T_RINDENKENNZ WHERE ID_MODELS = " & pIdModels.ToString
        gcRINDE.DataSource = C_Data.Table(strSql)
        With gvRINDE
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ENTR"
                    Case "ID_T_RINDENKENNZ"
                        strSql = "SELECT T_RINDENKENNZ.ID, T_RINDENKENNZ.KURZ,T_RINDENKENNZ.LANG, LDNR FROM T_RINDENKENNZ WHERE ISNULL(T_RINDENKENNZ.UNZULASSIG,0)=0  ORDER BY LDNR"
                        .Columns(i).Caption = ColString.Item("1509")
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(strSql))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub

#Region "Handles"
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' The eight mapping grids, each with its imported-code field and its internal-ID field.
    ''' </summary>
    Private Function MappingViews() As Object()()
        ' Each entry is {grid, code field, ID field}. Models() labels entry k with its k-th table
        ' name, so any reordered or added entry needs the same change in that table list.
        Return {New Object() {gvHabArt, "HABART", "ID_T_HABART"}, New Object() {gvHS, "HS", "ID_T_HOLZSORTE"},
                New Object() {gvHA, "HA", "ID_T_HOLZART"}, New Object() {gvGKL, "GKL", "ID_T_GKL"},
                New Object() {gvSTKL, "STKL", "ID_T_STKL"}, New Object() {gvNA, "NUTZ", "ID_T_NA"},
                New Object() {gvKALAMITAET, "KAL", "ID_T_KALAMITAET"}, New Object() {gvRINDE, "ENTR", "ID_T_RINDENKENNZ"}}
    End Function

    ''' <summary>
    ''' Every row of all mapping grids must have both the imported code and the internal ID before
    ''' the profiles are shown; the first empty cell stops with FE-GL-10.
    ''' </summary>
    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        For Each mv As Object() In MappingViews()
            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = mv(0)
            ' CloseEditor and UpdateCurrentRow push a cell that is still being edited into its row
            ' first, so a value just typed counts in the check.
            gv.CloseEditor()
            gv.UpdateCurrentRow()
            For i = 0 To gv.RowCount - 1
                Dim rowhandle As Integer = gv.GetRowHandle(i)
                ' A DBNull cell gives "" through ToString, so both unset and blank values fail the
                ' check.
                If gv.GetRowCellValue(rowhandle, CStr(mv(1))).ToString = "" OrElse gv.GetRowCellValue(rowhandle, CStr(mv(2))).ToString = "" Then
                    LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                    Return
                End If
            Next
        Next
        ' Reached only when all eight grids have passed.
        Modelle_Show()
    End Sub

    ''' <summary>
    ''' One handler for all eight grids passes each popup event to C_GridDX.AllMenuInVisible.
    ''' </summary>
    Private Sub gv_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvHabArt.PopupMenuShowing, gvHS.PopupMenuShowing, gvHA.PopupMenuShowing, gvGKL.PopupMenuShowing, gvSTKL.PopupMenuShowing, gvNA.PopupMenuShowing, gvKALAMITAET.PopupMenuShowing, gvRINDE.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub

    ''' <summary>
    ''' Any empty cell is marked with the FE-GL-10 message that the models check uses.
    ''' </summary>
    Private Sub gv_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvHabArt.CustomDrawCell, gvHS.CustomDrawCell, gvHA.CustomDrawCell, gvGKL.CustomDrawCell, gvSTKL.CustomDrawCell, gvNA.CustomDrawCell, gvKALAMITAET.CustomDrawCell, gvRINDE.CustomDrawCell
        ' sender is used late-bound, so one handler serves every grid. DBNull cells give "" here
        ' as well, so the cells drawn as errors are the same ones the models check rejects.
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub

    Private Sub sbAdd_Click(sender As Object, e As EventArgs) Handles sbAddHabArt.Click, sbAddHS.Click, sbAddHA.Click, sbAddGKL.Click, sbAddSTKL.Click, sbAddNA.Click, sbAddKALAMITAET.Click, sbAddRINDE.Click
        ' A new row starts empty, so both its cells show as errors until they are filled.
        MappingView(sender).AddNewRow()
    End Sub

    Private Sub sbDel_Click(sender As Object, e As EventArgs) Handles sbDelHabArt.Click, sbDelHS.Click, sbDelHA.Click, sbDelGKL.Click, sbDelSTKL.Click, sbDelNA.Click, sbDelKALAMITAET.Click, sbDelRINDE.Click
        Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = MappingView(sender)
        ' Only real data rows are deleted, not the new-item row.
        If gv.FocusedRowHandle >= 0 Then
            ' A deleted row drops out of the view, so Models() and the models check no longer see
            ' it.
            gv.DeleteRow(gv.FocusedRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' The grid a button belongs to: sbAddGKL and sbDelGKL both give gvGKL.
    ''' </summary>
    Private Function MappingView(pButton As Object) As DevExpress.XtraGrid.Views.Grid.GridView
        ' The tests run in order and the last line has no test, so sbAddRINDE, sbDelRINDE and any
        ' other sender all get gvRINDE. A new button pair must be tested above that final Return.
        If pButton Is sbAddHabArt OrElse pButton Is sbDelHabArt Then Return gvHabArt
        If pButton Is sbAddHS OrElse pButton Is sbDelHS Then Return gvHS
        If pButton Is sbAddHA OrElse pButton Is sbDelHA Then Return gvHA
        If pButton Is sbAddGKL OrElse pButton Is sbDelGKL Then Return gvGKL
        If pButton Is sbAddSTKL OrElse pButton Is sbDelSTKL Then Return gvSTKL
        If pButton Is sbAddNA OrElse pButton Is sbDelNA Then Return gvNA
        If pButton Is sbAddKALAMITAET OrElse pButton Is sbDelKALAMITAET Then Return gvKALAMITAET
        Return gvRINDE
    End Function
#End Region
#Region "Models"

    Private Sub Modelle_Show()

        ' Reads the current profile from bsiModelle.Name, where Model_Changed put it.
        Dim ID_Models As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        Dim myModels As New F_ModelsDX
        ' Me.Models is evaluated before F_ModelsDX.Run starts, so the dialog gets the grid
        ' contents as text at this moment. It also gets the relation name that InitModelle
        ' queries.
        myModels.Run("IMPORT_IMPORTWFP", Me.Models, ID_Models, Nothing)
        myModels.Dispose()
        ' Reloads the profile list from the database and reselects ID_Models, which also reloads
        ' all grids. If that ID is no longer listed, the first entry with ID 0 is chosen.
        InitModelle(ID_Models)
    End Sub

    Private Sub InitModelle(ID_MODELS As Integer)
        ' The previous menu's items and handlers are released before the links are cleared,
        ' because InitModelle runs again after each Modelle_Show.
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()
        Dim mBbiAll As DevExpress.XtraBars.BarButtonItem
        Dim bliAll As DevExpress.XtraBars.BarItemLink
        ' This local ColString hides the form field of the same name and holds only key 214.
        Dim ColString As Collection
        ColString = C_Loc.LoadColString(0, "214", "")
        mBbiAll = New DevExpress.XtraBars.BarButtonItem(rcMain.Manager, ColString.Item("214"))
        AddHandler mBbiAll.ItemClick, AddressOf Model_Changed
        mBbiAll.Tag = ""
        ' The first entry has an empty Tag and the Integer 0 stored as Name "0", so choosing it
        ' gives profile ID 0 wherever the name is parsed.
        mBbiAll.Name = 0
        ' bliAll starts as the first entry's link and is replaced only when a listed profile
        ' matches ID_MODELS.
        bliAll = bsiModelle.AddItem(mBbiAll)
        Dim StrSql As String = "wfp_MODELS_REL_SEL"
        ' ParamList(2) declares three slots, indices 0 to 2.
        Dim ParamList(2) As Microsoft.Data.SqlClient.SqlParameter
        Dim DtMod As System.Data.DataTable
        ParamList(0) = C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User)
        ParamList(1) = C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL)
        ParamList(2) = C_Data.ParBindNVarCh("RELATION", 70, "IMPORT_IMPORTWFP")
        DtMod = C_Data.Table(StrSql, ParamList)
        For i = 0 To DtMod.Rows.Count - 1

            mBbiAll = New DevExpress.XtraBars.BarButtonItem(rcMain.Manager, DtMod.Rows(i).Item("NAME").ToString)
            mBbiAll.Tag = DtMod.Rows(i).Item("MODEL").ToString
            mBbiAll.Name = DtMod.Rows(i).Item("ID").ToString
            ' Matches on text. With ID_MODELS = 5 and listed IDs 3, 5 and 7, the link of ID 5
            ' becomes bliAll. With ID_MODELS = 9 nothing matches, and the first entry stays
            ' selected.
            If DtMod.Rows(i).Item("ID").ToString = ID_MODELS.ToString Then
                bliAll = bsiModelle.AddItem(mBbiAll)
            Else
                bsiModelle.AddItem(mBbiAll)
            End If

            AddHandler mBbiAll.ItemClick, AddressOf Model_Changed
        Next
        DtMod = Nothing
        ' Called directly with e = Nothing, so Model_Changed takes the item from the link passed
        ' as sender.
        Model_Changed(bliAll, Nothing)
    End Sub


    ''' <summary>
    ''' Takes the chosen profile (a direct call passes the link, a click passes the item) and reloads
    ''' all eight mapping grids for it.
    ''' </summary>
    Private Sub Model_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        ' sender and itm are late-bound. A BarItemLink exposes its item through Item, while a
        ' click supplies it in e.Item.
        Dim itm As Object = If(e Is Nothing, sender.Item, e.Item)
        bsiModelle.Caption = itm.Caption
        bsiModelle.Tag = itm.Tag
        ' bsiModelle.Name is the only place the current profile ID is kept. Run and Modelle_Show
        ' read it back from here.
        bsiModelle.Name = itm.Name
        ' Example: Name "7" gives 7. The first entry's "0" gives 0, as does any non-numeric name.
        Dim id As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        ' Each Refresh replaces its grid's data source, so edits made for the previous profile are
        ' no longer shown.
        RefreshHabArt(id) : RefreshHS(id) : RefreshHA(id) : RefreshGKL(id)
        RefreshSTKL(id) : RefreshNA(id) : RefreshKALAMITAET(id) : RefreshRINDE(id)
    End Sub

    ''' <summary>
    ''' The profile as text: "KU_UID", a blank line, then per grid its table name followed by one
    ''' line per row, imported code TAB internal id (the tables RefreshHabArt ... RefreshRINDE read).
    ''' </summary>
    Private Function Models() As String
        ' The order must match MappingViews, because tables(k) labels the rows of mvs(k).
        Dim tables() As String = {"MODELS_IMP_T_HABART", "MODELS_IMP_T_HOZSORTE", "MODELS_IMP_T_HOZART", "MODELS_IMP_T_GKL",
                                  "MODELS_IMP_T_STKL", "MODELS_IMP_T_NA", "MODELS_IMP_T_KALAMITAET", "MODELS_IMP_T_RINDENKENNZ"}
        Dim Str As String = "KU_UID" & vbNewLine
        Dim mvs = MappingViews()
        For k = 0 To mvs.Length - 1
            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = mvs(k)(0)
            ' Posts a pending cell edit so that it appears in the text.
            gv.CloseEditor()
            Str &= vbNewLine & tables(k)
            For i = 0 To gv.RowCount - 1
                Dim rowhandle As Integer = gv.GetRowHandle(i)
                ' Example: a row with code "X1" and ID 12 adds a new line holding "X1", a tab and
                ' "12". Nothing here checks for empty cells; the models button does that before
                ' this runs.
                Str &= vbNewLine & gv.GetRowCellValue(rowhandle, CStr(mvs(k)(1))) & vbTab & gv.GetRowCellValue(rowhandle, CStr(mvs(k)(2)))
            Next
        Next
        Return Str
    End Function

#End Region

End Class
