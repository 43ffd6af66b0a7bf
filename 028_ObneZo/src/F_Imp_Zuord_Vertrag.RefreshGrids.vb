' Maps imported values to entries of the T_HOLZART, T_GKL, T_STKL and T_ME lookup tables in five
' grids (HS, HA, GKL, STKL, ME), all tied to one saved model chosen in the bsiModelle submenu.
' InitModelle fills that submenu from wfp_MODELS_REL_SEL and selects an entry through
' Model_Changed. Model_Changed copies the entry's caption, Tag and ID onto bsiModelle and reloads
' every grid for that ID. Before the models dialog opens, bbiModelle_ItemClick commits pending
' edits and rejects empty cells. Models then turns all grids into one text, which Modelle_Show
' hands to F_ModelsDX before it rebuilds the submenu around the same ID, so bsiModelle.Name is the
' state that carries the current model ID between these steps.
Imports DevExpress.Accessibility
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraReports.Import.Html.DevHtml
Imports LanviVo
Imports WfpLocCore
Imports DorlaVex
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports JalviVia

Partial Public Class F_Imp_Zuord_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Binds gcHA to the HA rows stored for model pIdModels and shapes gvHA. HA stays visible with
    ''' default settings, and ID_T_HOLZART becomes an editable lookup over T_HOLZART rows whose
    ''' UNZULASSIG is 0 or NULL, ordered by LDNR. Every other column is hidden, and model ID 0 (the
    ''' default submenu entry) loads whatever rows are stored under 0.
    ''' </summary>
    Private Sub RefreshHA(pIdModels As Integer)
        Dim _sSQL As String
        Dim _view As GridView
        _sSQL = "SELECT HA,ID_T_HOLZART FROM MODELS_IMP_T_HOZART WHERE ID_MODELS = " & pIdModels
        gcHA.DataSource = C_Data.Table(_sSQL)
        _view = gvHA
        For i As Integer = 0 To _view.Columns.Count - 1
            ' Columns are matched by FieldName rather than by position, so the setup holds
            ' whatever order the view lists them in; the empty HA case exists only to keep that
            ' column out of Case Else.
            Select Case _view.Columns(i).FieldName
                Case "HA"
                Case "ID_T_HOLZART"
                    _sSQL = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG   FROM T_HOLZART  WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 ORDER BY T_HOLZART.LDNR "
                    _view.Columns(i).Caption = ColString("1504")
                    ' The lookup source is queried afresh on every refresh, so changes to
                    ' T_HOLZART appear after the next model switch without reopening the form.
                    _view.Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(_sSQL))
                    _view.Columns(i).OptionsColumn.AllowEdit = True
                Case Else
                    _view.Columns(i).Visible = False
            End Select
        Next i
        _view = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern as RefreshHA for the GKL grid: loads MODELS_IMP_T_GKL rows for the model, keeps
    ''' GKL visible, turns ID_T_GKL into an editable lookup over permitted T_GKL rows and hides any
    ''' other column.
    ''' </summary>
    Private Sub RefreshGKL(pIdModels As Integer)
        Dim _sSQL As String
        Dim _view As GridView
        _sSQL = "SELECT GKL,ID_T_GKL FROM MODELS_IMP_T_GKL WHERE ID_MODELS = " & pIdModels
        gcGKL.DataSource = C_Data.Table(_sSQL)
        _view = gvGKL
        For i As Integer = 0 To _view.Columns.Count - 1
            Select Case _view.Columns(i).FieldName
                Case "GKL"
                Case "ID_T_GKL"
                    _sSQL = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG   FROM T_GKL  WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 ORDER BY T_GKL.LDNR "
                    _view.Columns(i).Caption = ColString("1505")
                    _view.Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(_sSQL))
                    _view.Columns(i).OptionsColumn.AllowEdit = True
                Case Else
                    _view.Columns(i).Visible = False
            End Select
        Next i
        _view = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern for the STKL grid, reading MODELS_IMP_T_STKL and offering permitted T_STKL rows
    ''' as the lookup for ID_T_STKL.
    ''' </summary>
    Private Sub RefreshSTKL(pIdModels As Integer)
        Dim _sSQL As String
        Dim _view As GridView
        _sSQL = "SELECT STKL,ID_T_STKL FROM MODELS_IMP_T_STKL WHERE ID_MODELS = " & pIdModels
        gcSTKL.DataSource = C_Data.Table(_sSQL)
        _view = gvSTKL
        For i As Integer = 0 To _view.Columns.Count - 1
            Select Case _view.Columns(i).FieldName
                Case "STKL"
                Case "ID_T_STKL"
                    _sSQL = " Select T_STKL.ID, T_STKL.KURZ,T_STKL.LANG   FROM T_STKL  WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 ORDER BY T_STKL.LDNR "
                    _view.Columns(i).Caption = ColString("1506")
                    _view.Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(_sSQL))
                    _view.Columns(i).OptionsColumn.AllowEdit = True
                Case Else
                    _view.Columns(i).Visible = False
            End Select
        Next i
        _view = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern for the ME grid, reading MODELS_IMP_T_ME and offering permitted T_ME rows as
    ''' the lookup for ID_T_ME.
    ''' </summary>
    Private Sub RefreshME(pIdModels As Integer)
        Dim _sSQL As String
        Dim _view As GridView
        _sSQL = "SELECT ME,ID_T_ME FROM MODELS_IMP_T_ME WHERE ID_MODELS = " & pIdModels
        gcME.DataSource = C_Data.Table(_sSQL)
        _view = gvME
        For i As Integer = 0 To _view.Columns.Count - 1
            Select Case _view.Columns(i).FieldName
                Case "ME"
                Case "ID_T_ME"
                    _sSQL = " Select T_ME.ID, T_ME.KURZ,T_ME.LANG   FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG, 0) = 0 ORDER BY T_ME.LDNR "
                    _view.Columns(i).Caption = ColString("1506")
                    _view.Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(_sSQL))
                    _view.Columns(i).OptionsColumn.AllowEdit = True
                Case Else
                    _view.Columns(i).Visible = False
            End Select
        Next i
        _view = Nothing
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the model dialog for relation IMPORT_IMPORTVERTRAG with the text from Models and the
    ''' current model ID, disposes it once Run returns, and then rebuilds the submenu from the
    ''' database.
    ''' </summary>
    Private Sub Modelle_Show()
        Dim _ID_Models As Integer
        Dim _frm As calneRio.F_ModelsDX

        ' bsiModelle.Name holds the ID text that Model_Changed set; anything non-numeric falls
        ' back to 0, the ID of the default entry.
        _ID_Models = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        _frm = New calneRio.F_ModelsDX
        _frm.Run("IMPORT_IMPORTVERTRAG", Models(), _ID_Models, Nothing)
        _frm.Dispose()

        ' The ID is read before the dialog runs, so the rebuilt submenu reselects the model that
        ' was current when the dialog opened and reloads all five grids for it.
        InitModelle(_ID_Models)
    End Sub

    ''' <summary>
    ''' Rebuilds the bsiModelle submenu. The first entry is a fixed default, followed by one entry
    ''' per stored model, and the entry whose ID equals ID_MODELS ends up selected.
    ''' </summary>
    Private Sub InitModelle(ID_MODELS As Integer)
        Dim _ImportModel As BarButtonItem
        Dim pLink As BarItemLink
        Dim _dt As DataTable
        Dim _colString As Collection

        ' Old items go to DisposeItems together with the Model_Changed handler before their links
        ' are cleared, because every rebuild creates new BarButtonItems in rcMain.Manager.
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()

        ' The default entry gets an empty Tag and ID 0. pLink points at it first, so it is
        ' selected whenever no stored model matches ID_MODELS, e.g. on the fallback ID 0 from
        ' Modelle_Show.
        _colString = C_Loc.LoadColString(0, "214", "")
        _ImportModel = New BarButtonItem(rcMain.Manager, _colString("214"))
        AddHandler _ImportModel.ItemClick, AddressOf Model_Changed
        _ImportModel.Tag = ""
        _ImportModel.Name = 0
        pLink = bsiModelle.AddItem(_ImportModel)

        ' Loads the models visible to the current user and ACL for relation IMPORT_IMPORTVERTRAG.
        ' Each row's NAME becomes the caption, MODEL the Tag and ID the Name.
        _dt = C_Data.Table("wfp_MODELS_REL_SEL", {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                            C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                            C_Data.ParBindNVarCh("RELATION", 70, "IMPORT_IMPORTVERTRAG")})

        For row = 0 To _dt.Rows.Count - 1
            _ImportModel = New BarButtonItem(rcMain.Manager, _dt.Rows(row)("NAME").ToString())
            _ImportModel.Tag = _dt.Rows(row)("MODEL").ToString()
            _ImportModel.Name = _dt.Rows(row)("ID").ToString()

            ' IDs are compared as text, e.g. row ID 7 matches ID_MODELS 7 because "7" = "7". If
            ' several rows share that ID, the last one's link is the one selected.
            If _dt.Rows(row)("ID").ToString() = ID_MODELS.ToString() Then
                pLink = bsiModelle.AddItem(_ImportModel)
            Else
                bsiModelle.AddItem(_ImportModel)
            End If
            AddHandler _ImportModel.ItemClick, AddressOf Model_Changed
        Next
        _dt = Nothing
        ' Passing a link with a Nothing event argument takes Model_Changed's link branch, which
        ' both marks the entry as current and loads the grids.
        Model_Changed(pLink, Nothing)
    End Sub

    ''' <summary>
    ''' Serves both a real menu click, where e carries the item, and the direct call from
    ''' InitModelle, where sender is a BarItemLink and e is Nothing. Both paths copy caption, Tag
    ''' and ID onto bsiModelle before the grids reload.
    ''' </summary>
    Private Sub Model_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If e Is Nothing Then
            ' sender is typed Object, so .Item is resolved late-bound at run time.
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
        End If

        ' The extra parentheses pass the property by value, and the string ID is converted
        ' implicitly to the Integer parameter, e.g. "12" becomes 12.
        RefreshHS((bsiModelle.Name))
        RefreshHA((bsiModelle.Name))
        RefreshGKL((bsiModelle.Name))
        RefreshSTKL((bsiModelle.Name))
        RefreshME((bsiModelle.Name))
    End Sub

    ''' <summary>
    ''' Guards the models dialog: all grids must hold committed values and no empty cell before
    ''' Modelle_Show runs.
    ''' </summary>
    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick

        ' Closing editors and then updating the current rows pushes any value still being typed
        ' into the data source. Without this, the checks below and Models would miss the last
        ' edit.
        gvHS.CloseEditor()
        gvHA.CloseEditor()
        gvGKL.CloseEditor()
        gvSTKL.CloseEditor()
        gvME.CloseEditor()
        gvHS.UpdateCurrentRow()
        gvHA.UpdateCurrentRow()
        gvGKL.UpdateCurrentRow()
        gvSTKL.UpdateCurrentRow()
        gvME.UpdateCurrentRow()

        ' ------------- keine leeren Einträge

        For zeile = 0 To gvHS.RowCount - 1

            ' GetRowHandle maps a visible index to a row handle, so rows are checked in the order
            ' the grid displays them.
            Dim rHandle As Integer = gvHS.GetRowHandle(zeile)
            ' A DBNull cell, as in a freshly added row, becomes an empty string here and fails the
            ' check. The first empty cell in any grid shows FE-GL-10 and cancels the whole action,
            ' so Modelle_Show is never reached.
            If gvHS.GetRowCellValue(rHandle, "HS").ToString() = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Information, "", "")
                Exit Sub
            End If
            If gvHS.GetRowCellValue(rHandle, "ID_T_HOLZSORTE").ToString() = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Information, "", "")
                Exit Sub
            End If
        Next
        For zeile = 0 To gvHA.RowCount - 1

            Dim rHandle As Integer = gvHA.GetRowHandle(zeile)
            If gvHA.GetRowCellValue(rHandle, "HA").ToString() = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Information, "", "")
                Exit Sub
            End If
            If gvHA.GetRowCellValue(rHandle, "ID_T_HOLZART").ToString() = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Information, "", "")
                Exit Sub
            End If
        Next
        For zeile = 0 To gvGKL.RowCount - 1

            Dim rHandle As Integer = gvGKL.GetRowHandle(zeile)
            If gvGKL.GetRowCellValue(rHandle, "GKL").ToString() = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Information, "", "")
                Exit Sub
            End If
            If gvGKL.GetRowCellValue(rHandle, "ID_T_GKL").ToString() = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Information, "", "")
                Exit Sub
            End If
        Next
        For zeile = 0 To gvSTKL.RowCount - 1

            Dim rHandle As Integer = gvSTKL.GetRowHandle(zeile)
            If gvSTKL.GetRowCellValue(rHandle, "STKL").ToString() = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Information, "", "")
                Exit Sub
            End If
            If gvSTKL.GetRowCellValue(rHandle, "ID_T_STKL").ToString() = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Information, "", "")
                Exit Sub
            End If
        Next
        For zeile = 0 To gvME.RowCount - 1

            Dim rHandle As Integer = gvME.GetRowHandle(zeile)
            If gvME.GetRowCellValue(rHandle, "ME").ToString() = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Information, "", "")
                Exit Sub
            End If
            If gvME.GetRowCellValue(rHandle, "ID_T_ME").ToString() = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Information, "", "")
                Exit Sub
            End If
        Next
        Modelle_Show()
    End Sub

    ' ----------------------------------------------------------------- PopupMenu

    Private Sub gvHS_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvHS.PopupMenuShowing, gvHA.PopupMenuShowing, gvGKL.PopupMenuShowing, gvSTKL.PopupMenuShowing, gvME.PopupMenuShowing
        ' One handler serves the popup menus of all five views and passes their arguments to
        ' C_GridDX.AllMenuInVisible.
        Call C_GridDX.AllMenuInVisible(e)
    End Sub

    ' ----------------------------------------------------------------- Buttons

    Private Sub sbAdd_Click(sender As Object, e As EventArgs) Handles sbAddHS.Click
        ' The new row starts with empty cells, which the custom drawing marks and
        ' bbiModelle_ItemClick blocks until both columns are filled.
        gvHS.AddNewRow()
    End Sub

    Private Sub sbDel_Click(sender As Object, e As EventArgs) Handles sbDelHS.Click
        Dim RowHandles As Integer

        RowHandles = gvHS.FocusedRowHandle
        ' Negative handles, such as the new-item row or no focused row, are skipped so that
        ' DeleteRow only receives a data row.
        If RowHandles >= 0 Then       ' Zeile aus Grid löschen
            gvHS.DeleteRow(RowHandles)
        End If
    End Sub

    '---------------------------------------------------------------- Modells

    Private Function Models() As String
        ' Serialises the grids as text. It starts with KU_UID and a blank line, then covers HS,
        ' HA, GKL, STKL and ME in that fixed order. Each gets a line with its table name and then
        ' one key-TAB-ID line per row.
        Dim iStr As Integer
        Dim sTabelle As String
        Dim _ret As String

        gvHA.CloseEditor()
        gvHS.CloseEditor()
        gvHA.CloseEditor()
        gvGKL.CloseEditor()
        gvSTKL.CloseEditor()

        sTabelle = "KU_UID" & vbNewLine
        ' The section headers name the MODELS_IMP tables that the Refresh methods read, pairing
        ' each block of lines with its table.
        sTabelle += vbNewLine & "MODELS_IMP_T_HOZSORTE"


        For i = 0 To gvHS.RowCount - 1
            ' HS, ID_T_HOLZSORTE

            iStr = gvHS.GetRowHandle(i)
            ' Worked example: with a single HS row holding HS "A" and ID 3, the text so far reads
            ' KU_UID, an empty line, MODELS_IMP_T_HOZSORTE and A<TAB>3, each on its own line.
            sTabelle += vbNewLine & gvHS.GetRowCellValue(iStr, "HS") & vbTab & gvHS.GetRowCellValue(iStr, "ID_T_HOLZSORTE")
        Next

        sTabelle += vbNewLine & "MODELS_IMP_T_HOZART"

        For i = 0 To gvHA.RowCount - 1
            ' HA,  ID_T_HOLZART
            iStr = gvHA.GetRowHandle(i)
            ' Rows follow display order because of GetRowHandle, so a sorted grid is written in
            ' its sorted order.
            sTabelle += vbNewLine & gvHA.GetRowCellValue(iStr, "HA") & vbTab & gvHA.GetRowCellValue(iStr, "ID_T_HOLZART")
        Next

        sTabelle += vbNewLine & "MODELS_IMP_T_GKL"


        For i = 0 To gvGKL.RowCount - 1
            ' GKL, ID_T_GKL
            iStr = gvGKL.GetRowHandle(i)
            sTabelle += vbNewLine & gvGKL.GetRowCellValue(iStr, "GKL") & vbTab & gvGKL.GetRowCellValue(iStr, "ID_T_GKL")
        Next

        sTabelle += vbNewLine & "MODELS_IMP_T_STKL"

        For i = 0 To gvSTKL.RowCount - 1
            ' STKL, ID_T_STKL
            iStr = gvSTKL.GetRowHandle(i)
            sTabelle += vbNewLine & gvSTKL.GetRowCellValue(iStr, "STKL") & vbTab & gvSTKL.GetRowCellValue(iStr, "ID_T_STKL")
        Next


        sTabelle += vbNewLine & "MODELS_IMP_T_ME"

        For i = 0 To gvME.RowCount - 1
            ' ME, ID_T_ME
            iStr = gvME.GetRowHandle(i)
            sTabelle += vbNewLine & gvME.GetRowCellValue(iStr, "ME") & vbTab & gvME.GetRowCellValue(iStr, "ID_T_ME")
        Next

        _ret = sTabelle
        Models = _ret
    End Function

    '---------------------------------------------------------------- Btn HA / GKL / STKL
    Private Sub sbAddHA_Click(sender As Object, e As EventArgs) Handles sbAddHA.Click
        gvHA.AddNewRow()
    End Sub
    Private Sub sbAddGKL_Click(sender As Object, e As EventArgs) Handles sbAddGKL.Click
        gvGKL.AddNewRow()
    End Sub
    Private Sub sbAddSTKL_Click(sender As Object, e As EventArgs) Handles sbAddSTKL.Click
        gvSTKL.AddNewRow()
    End Sub
    Private Sub sbDelHA_Click(sender As Object, e As EventArgs) Handles sbDelHA.Click
        Dim RowHandles As Integer

        RowHandles = gvHA.FocusedRowHandle
        ' Same guard as for HS: only a focused data row with a non-negative handle is removed.
        If RowHandles >= 0 Then       ' Zeile aus Grid löschen
            gvHA.DeleteRow(RowHandles)
        End If
    End Sub
    Private Sub sbDelGKL_Click(sender As Object, e As EventArgs) Handles sbDelGKL.Click
        Dim RowHandles As Integer

        RowHandles = gvGKL.FocusedRowHandle
        ' Same guard for the GKL grid.
        If RowHandles >= 0 Then       ' Zeile aus Grid löschen
            gvGKL.DeleteRow(RowHandles)
        End If
    End Sub
    Private Sub sbDelSTKL_Click(sender As Object, e As EventArgs) Handles sbDelSTKL.Click
        Dim RowHandles As Integer

        RowHandles = gvSTKL.FocusedRowHandle
        ' Same guard for the STKL grid.
        If RowHandles >= 0 Then       ' Zeile aus Grid löschen
            gvSTKL.DeleteRow(RowHandles)
        End If
    End Sub

    '---------------------------------------------------------------- CustomDrawCell

    Private Sub gvHA_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvHA.CustomDrawCell
        ' Any HA cell whose value renders as empty, DBNull included, gets a critical error mark
        ' with the FE-GL-10 text. That is the same message the check in bbiModelle_ItemClick
        ' shows, so the user can see which cell blocks the dialog.
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString() = "" Then
            Call C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
            Exit Sub
        End If
    End Sub
    Private Sub gvHabart_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString() = "" Then
            Call C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
            Exit Sub
        End If
    End Sub
    Private Sub gvHS_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvHS.CustomDrawCell
        ' Same error marking for empty HS cells.
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString() = "" Then
            Call C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
            Exit Sub
        End If
    End Sub
    Private Sub gvSTKL_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvSTKL.CustomDrawCell
        ' Same error marking for empty STKL cells.
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString() = "" Then
            Call C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
            Exit Sub
        End If
    End Sub

End Class
