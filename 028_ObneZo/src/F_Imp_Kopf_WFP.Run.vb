' Edits the header mapping of an import model: each grid row pairs a source field (FELD_XML) with
' a target field (FELD_WFP) and an optional fixed text, and a separate lookup holds a HAB type.
' Run sets captions and column editors, builds the model submenu through InitModelle, then shows
' the form modally. InitModelle fills bsiModelle from a stored procedure and calls Model_Changed,
' which copies the chosen item's caption, tag and ID onto bsiModelle and reloads the grid through
' RefreshHS. bsiModelle.Name is the shared current model ID. bbiModelle validates the rows and
' opens the models dialog with the text built by Models.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ValvaLia
Imports JalviVia
Imports DorlaVex
Imports DorlaVex.C_Data
Imports WfpLocCore
Imports LanviVo
Imports WfpLocCore.C_Loc
Imports CalneRio.C_FormAction
Imports JaldeRio
Imports WfpNGgenDx
Imports CalneRio.F_ModelsDX
Partial Public Class F_Imp_Kopf_WFP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' After the modal dialog closes, IdModelsByRef receives bsiModelle.Name if it is numeric and 0
    ''' otherwise, so the caller gets the model that was last selected; pArrListColName supplies the
    ''' names offered in the first column's lookup.
    ''' </summary>
    Sub Run(ByRef IdModelsByRef As Integer, ByRef pArrListColName As ArrayList)
        LoadFormStrings(Me, True)
        ' Custom Menu erzeugen
        Dim formAction As New CalneRio.C_FormAction(Me)
        formAction.InitCustomActionMenu()
        uchHabArt.Value = ""
        Dim ColString As Collection = LoadColString(0, "431,724")
        uchHabArt.ValueCaption = ColString("431")

        Dim ColStringFormRad As Collection = LoadColString(2, "1511,1516,1517,1809,1810,1811")
        ' View Caption
        gvMain.ViewCaption = ColStringFormRad("1511")

        InitModelle(IdModelsByRef)

        ' Hilfsobjekte
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(String))
        dt.Columns.Add("KURZ", GetType(String))
        ' A blank first row lets a cell in the lookup be set to no value.
        dt.Rows.Add(dt.NewRow)
        For i = 0 To pArrListColName.Count - 1
            ' Only "Fixtext" and "Ziel-HAB-Name" get localized display texts; every other name is
            ' shown as it stands, and the raw name is always passed as the last argument.
            Select Case pArrListColName(i)
                Case "Fixtext"
                    addRow(dt, ColStringFormRad("1810"), pArrListColName(i))
                Case "Ziel-HAB-Name"
                    addRow(dt, ColStringFormRad("1811"), pArrListColName(i))
                Case Else
                    addRow(dt, pArrListColName(i), pArrListColName(i))
            End Select
        Next
        GridColumn1.ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(dt)
        GridColumn1.OptionsColumn.AllowEdit = True
        GridColumn1.Caption = ColStringFormRad("1516")
        AddHandler CType(GridColumn1.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit).EditValueChanged, AddressOf GridColumn1_EditValueChanged


        GridColumn2.ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(F_Imp_Kopf_JALVEVIA.FillRepositoryItemComboBox2())
        GridColumn2.OptionsColumn.AllowEdit = True
        GridColumn2.Caption = ColStringFormRad("1517")

        GridColumn3.ColumnEdit = JalviVia.C_GridDX.FormatColText(50)
        GridColumn3.OptionsColumn.AllowEdit = True
        GridColumn3.Caption = ColStringFormRad("1809")


        ' Form anzeigen mit Parameter & Dataset der Daten
        Me.ShowDialog()
        ' Idnderung der Modells zurückliefern
        IdModelsByRef = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
    End Sub


    Private Sub RefreshHS(pIdModels As Integer)
        Dim StrSQL As String
        ' speichert FELD_WFP mit Querverweis zum Export
        StrSQL = "SELECT FELD_XML,FELD_WFP,FIXTEXT FROM MODELS_IMP_KOPF WHERE ID_MODELS = " & pIdModels & " AND NOT (FELD_WFP IN ('HAB.ID_T_HABART','PREISEINH'))"
        gcMain.DataSource = Table(StrSQL)
        ' The HAB type's ID is stored in FELD_XML of the HAB.ID_T_HABART row; only the first match
        ' is used, and with no match the lookup is cleared.
        StrSQL = "SELECT ID,LANG FROM T_HABART WHERE ID IN (SELECT FELD_XML FROM MODELS_IMP_KOPF WHERE ID_MODELS = " & pIdModels & " And FELD_WFP = 'HAB.ID_T_HABART')"
        Dim Dtb As DataTable = Table(StrSQL)
        If Dtb.Rows.Count = 0 Then
            uchHabArt.Value = ""
        Else
            uchHabArt.ValueID = Dtb.Rows(0)("ID").ToString
            uchHabArt.Value = Dtb.Rows(0)("LANG").ToString
        End If
        Dtb = Nothing
    End Sub


    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub Modelle_Show()
        ' Name is a string, so a non-numeric value falls back to 0, the ID of the "new" entry.
        Dim IdModels As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        Using F As New CalneRio.F_ModelsDX
            ' The menu is rebuilt afterwards so the model list and the grid reflect changes made
            ' in the models dialog.
            F.Run(strRelation, Models, IdModels, Nothing)
        End Using
        ' Refresh
        InitModelle(IdModels)
    End Sub
    Private Sub InitModelle(pIdModels As Integer)
        Dim ColString As Collection
        ' Refresh
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()
        ' add 
        ColString = LoadColString(0, "214")
        ' The "new" entry goes first with an empty tag and ID 0; bil starts on it, so if no model
        ' matches pIdModels this entry becomes current and the grid is loaded for ID 0.
        Dim bbi As New BarButtonItem(RibbonControl.Manager, ColString("214"))
        AddHandler bbi.ItemClick, AddressOf Model_Changed
        bbi.Tag = "" ' Kennz. Neu
        bbi.Name = 0 ' Idendity Null
        Dim bil As BarItemLink
        bil = bsiModelle.AddItem(bbi)

        Dim Dtb As DataTable
        Dim Sql As String = "wfp_MODELS_REL_SEL"
        Dim res As Microsoft.Data.SqlClient.SqlParameter() = {
         ParBindInt32("ID_USER", ID_User),
         ParBindInt32("ID_ACL", ID_ACL),
         ParBindNVarCh("RELATION", 70, strRelation)}
        Dtb = Table(Sql, res)
        For i = 0 To Dtb.Rows.Count - 1
            bbi = New BarButtonItem(RibbonControl.Manager, Dtb.Rows(i)("NAME").ToString)
            bbi.Tag = Dtb.Rows(i)("MODEL").ToString
            bbi.Name = Dtb.Rows(i)("ID").ToString
            ' Only the link whose ID matches is kept in bil; for example pIdModels 7 with rows 3
            ' and 7 leaves bil on the link for model 7.
            If Dtb.Rows(i)("ID").ToString = pIdModels.ToString Then
                bil = bsiModelle.AddItem(bbi)
            Else
                bsiModelle.AddItem(bbi)
            End If
            AddHandler bbi.ItemClick, AddressOf Model_Changed
        Next
        Dtb = Nothing
        ' Refresh
        Model_Changed(bil, Nothing)
    End Sub

    Private Sub Model_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        ' A direct call passes a BarItemLink as sender with no event args, so the item is reached
        ' through sender.Item; a menu click supplies it in e.Item.
        If e Is Nothing Then ' call
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else ' click
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
        End If
        RefreshHS(bsiModelle.Name)
    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        ' Closing the editor commits a pending cell edit so the check below sees it.
        gvMain.CloseEditor()
        For i = 0 To gvMain.RowCount - 1
            Dim RowHandle As Integer = gvMain.GetRowHandle(i)
            ' An empty FELD_XML or FELD_WFP in any row stops the action with FE-GL-10, the same
            ' message CustomDrawCell shows on those cells.
            If gvMain.GetRowCellValue(RowHandle, "FELD_XML").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If
            If gvMain.GetRowCellValue(RowHandle, "FELD_WFP").ToString = "" Then
                C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If
        Next
        Modelle_Show()
    End Sub

    Private Sub gvHS_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub

    Private Sub gcMain_Click(sender As Object, e As EventArgs) Handles gcMain.Click

    End Sub

    Private Sub gvMain_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell
        Select Case e.Column.FieldName
            Case "FELD_XML", "FELD_WFP"
                ' Empty mapping cells are marked with a critical error so missing values are
                ' visible before saving.
                If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                End If
            Case "FIXTEXT"
                ' FIXTEXT is drawn in the skin's disabled colours unless FELD_XML is "Fixtext",
                ' matching the rule in ShowingEditor.
                If sender.GetRowCellValue(e.RowHandle, "FELD_XML").ToString <> "Fixtext" Then
                    With CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo)
                        .Appearance.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                        .Appearance.ForeColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledText)
                    End With
                End If
        End Select
    End Sub

    Private Sub gvMain_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvMain.ShowingEditor
        ' FIXTEXT is editable only while FELD_XML is "Fixtext".
        If sender.FocusedColumn.FieldName = "FIXTEXT" Then
            e.Cancel = sender.GetFocusedRowCellValue("FELD_XML").ToString <> "Fixtext"
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub uchHabArt_ValueDataSource() Handles uchHabArt.ValueDataSource
        ' Only HAB types with UNZULASSIG = 0 are offered, ordered by LDNR.
        C_Comm.uchSQL(uchHabArt, "SELECT ID,LANG FROM T_HABART WHERE UNZULASSIG=0 ORDER BY LDNR")
    End Sub

    Private Sub sbAdd_Click(sender As Object, e As EventArgs) Handles sbAdd.Click
        gvMain.AddNewRow()
    End Sub

    Private Sub sbDel_Click(sender As Object, e As EventArgs) Handles sbDel.Click
        ' Negative handles, such as the new-item row, are skipped, so only a focused data row is
        ' deleted.
        If gvMain.FocusedRowHandle >= 0 Then
            gvMain.DeleteRow(gvMain.FocusedRowHandle)
        End If
    End Sub

    Private Function Models() As String
        ' A pending edit is committed first so the text includes it.
        gvMain.CloseEditor()
        ' The result is "KU_UID", a blank line, "MODELS_IMP_KOPF", then one tab-separated line per
        ' row; a row ("Fixtext", "HAB.NAME", "ABC") gives "Fixtext<TAB>HAB.NAME<TAB>ABC".
        Dim strModels As String = "KU_UID" & vbCrLf
        strModels &= vbCrLf & "MODELS_IMP_KOPF"
        For i = 0 To gvMain.RowCount - 1
            Dim RowHandle As Integer = gvMain.GetRowHandle(i)
            strModels &= vbCrLf & gvMain.GetRowCellValue(RowHandle, "FELD_XML") & vbTab & gvMain.GetRowCellValue(RowHandle, "FELD_WFP") & vbTab & gvMain.GetRowCellValue(RowHandle, "FIXTEXT").ToString
        Next
        ' With HAB type ID 5 the extra line is "5<TAB>HAB.ID_T_HABART<TAB>", with an empty fixed
        ' text, which is the row RefreshHS reads back into uchHabArt.
        If uchHabArt.ValueID <> "" Then
            strModels &= vbCrLf & uchHabArt.ValueID & vbTab & "HAB.ID_T_HABART" & vbTab
        End If
        Return strModels
    End Function

End Class
