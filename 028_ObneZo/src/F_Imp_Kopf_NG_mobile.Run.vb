' Edits the header-field mapping of an import model. Each grid row pairs a source field (FELD_XML)
' with a target field (FELD_WFP) and an optional fixed text, and two pickers hold the Habart and
' price-unit entries. Run prepares editors and the model menu, then shows the form modally.
' InitModelle fills the model submenu and Model_Changed loads the chosen model through RefreshHS.
' bsiModelle.Name carries the current model id between these methods. bbiModelle validates the
' rows, then Models() serializes them for the models dialog.
Imports CalbeTra.C_ImportZeile
Imports Microsoft.Data.SqlClient

Partial Public Class F_Imp_Kopf_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pIdModels is in/out: the id to preselect, replaced by the selected id when the dialog
    ''' closes. pArrListColNameByRef supplies the source column names offered in GridColumn1.
    ''' </summary>
    Public Sub Run(ByRef pIdModels As Integer, ByRef pArrListColNameByRef As ArrayList)

        WfpLocCore.C_Loc.LoadFormStrings(Me, True)

        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

        uchHabArt.Value = ""

        ' Only the first row matching the standard, not-disallowed condition is used; with no row,
        ' uctHabartSt keeps its value.
        Dim DatSt As DataTable = DorlaVex.C_Data.Table("Select LANG FROM T_HABART WHERE ISNULL(UNZULASSIG,0) = 0 And STANDART = 1")
        If DatSt.Rows.Count > 0 Then uctHabartSt.Value = DatSt.Rows(0)("LANG").ToString
        DatSt = Nothing

        'Standard - Lesen
        Dim Str As Collection = WfpLocCore.C_Loc.LoadColString(2, "1511,1516,1517,1809,1810", "")

        gvMain.ViewCaption = Str.Item("1511")

        'Modelle
        InitModelle(pIdModels)

        ' The first blank row lets a user clear the lookup. For "Fixtext", the localized text 1810
        ' is passed in place of the raw name; the raw name is still passed as the second value.
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(String))
        dt.Columns.Add("KURZ", GetType(String))
        dt.Rows.Add(dt.NewRow)

        For i As Integer = 0 To pArrListColNameByRef.Count - 1
            If pArrListColNameByRef(i) = "Fixtext" Then
                Call addRow(dt, Str.Item("1810"), pArrListColNameByRef(i))
            Else
                Call addRow(dt, pArrListColNameByRef(i), pArrListColNameByRef(i))
            End If
        Next

        GridColumn1.ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(dt)
        GridColumn1.OptionsColumn.AllowEdit = True
        GridColumn1.Caption = Str.Item("1516")


        AddHandler CType(GridColumn1.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit).EditValueChanged, AddressOf GridColumn1_EditValueChanged

        GridColumn2.ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(FillRepositoryItemComboBox2())
        GridColumn2.OptionsColumn.AllowEdit = True
        GridColumn2.Caption = Str.Item("1517")

        GridColumn3.ColumnEdit = JalviVia.C_GridDX.FormatColText(50)
        GridColumn3.OptionsColumn.AllowEdit = True
        GridColumn3.Caption = Str.Item("1809")

        bolLoad = False

        ' Blocks until the form closes, so pIdModels is read only afterwards.
        ShowDialog()

        ' A non-numeric Name yields 0; for example, "17" gives 17.
        pIdModels = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)

    End Sub

    ''' <summary>
    ''' The two special target fields are kept out of the grid and shown in the pickers. In the
    ''' HAB.ID_T_HABART row, FELD_XML holds a T_HABART ID; in the PREISEINH row, it holds a
    ''' T_KAT_ADRESS TYP.
    ''' </summary>
    Private Sub RefreshHS(ByVal pIdModels As Integer)

        Dim Sql As String
        Sql = "SELECT FELD_XML,FELD_WFP,FIXTEXT FROM MODELS_IMP_KOPF WHERE ID_MODELS = " & pIdModels & " AND NOT (FELD_WFP IN ('HAB.ID_T_HABART','PREISEINH'))"
        gcMain.DataSource = DorlaVex.C_Data.Table(Sql)

        Sql = "SELECT ID,LANG FROM T_HABART WHERE ID IN (SELECT FELD_XML FROM MODELS_IMP_KOPF WHERE ID_MODELS = " & pIdModels & " And FELD_WFP = 'HAB.ID_T_HABART')"
        Dim DatHA As DataTable = DorlaVex.C_Data.Table(Sql)
        If DatHA.Rows.Count = 0 Then
            uchHabArt.Value = ""
        Else
            uchHabArt.ValueID = DatHA.Rows(0)("ID").ToString
            uchHabArt.Value = DatHA.Rows(0)("LANG").ToString
        End If
        DatHA = Nothing

        ' The display text is LANG (KURZ if LANG is null) followed by the picker's current caption
        ' in parentheses; for example, LANG "A" and caption "B" give "A (B)". Single quotes are
        ' doubled so the caption stays inside the SQL literal.
        Dim Dat As DataTable = DorlaVex.C_Data.Table("SELECT ID,ISNULL(LANG,KURZ)+ ' (" + Replace(uchPreisEinh.ValueCaption, "'", "''") + ")' FROM T_KAT_ADRESS WHERE TYP IN (SELECT FELD_XML FROM MODELS_IMP_KOPF WHERE ID_MODELS = " & pIdModels & " And FELD_WFP = 'PREISEINH')")
        ' Only exactly one match fills the picker; zero or several matches clear it.
        If Dat.Rows.Count = 1 Then
            uchPreisEinh.ValueID = Dat.Rows(0)("ID")
            uchPreisEinh.Value = Dat.Rows(0)(1)
        Else
            uchPreisEinh.Value = ""
        End If
        Dat = Nothing

    End Sub

#Region "Menü"
#Region "Schliessen"
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
#End Region

#Region "Modelle"
    Private Sub Modelle_Show()
        Dim pMSender As Integer
        ' The current id is handed to the models dialog; afterwards, the menu is rebuilt and that
        ' id is reselected if it is still listed.
        pMSender = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)

        Dim F As New CalneRio.F_ModelsDX()
        F.Run(strRelation, Models(), pMSender, Nothing)
        F.Dispose()
        InitModelle(pMSender)
    End Sub

    Private Sub InitModelle(ByVal pIdModels As Integer)

        ' The old items are passed to DisposeItems together with the Model_Changed handler before
        ' the links are cleared.
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()

        Dim STR As Collection = WfpLocCore.C_Loc.LoadColString(0, "214", "")

        ' The first entry has Name 0 and an empty Tag. BLIC points at it, so it stays selected
        ' unless a listed ID equals pIdModels.
        Dim BBI As New DevExpress.XtraBars.BarButtonItem(RibbonControl.Manager, STR("214"))
        AddHandler BBI.ItemClick, AddressOf Model_Changed
        BBI.Tag = ""
        BBI.Name = 0

        Dim BLIC As DevExpress.XtraBars.BarItemLink
        BLIC = bsiModelle.AddItem(BBI)

        Dim SQL As String = "wfp_MODELS_REL_SEL"
        Dim Dat As DataTable
        Dim Par() As SqlParameter = {DorlaVex.C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User),
                                DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
                                DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, strRelation)}
        Dat = DorlaVex.C_Data.Table(SQL, Par)

        For i As Integer = 0 To Dat.Rows.Count - 1
            BBI = New DevExpress.XtraBars.BarButtonItem(RibbonControl.Manager, Dat.Rows(i).Item("NAME").ToString)
            BBI.Tag = Dat.Rows(i).Item("MODEL").ToString
            BBI.Name = Dat.Rows(i).Item("ID").ToString
            ' IDs are compared as strings; for example, pIdModels 5 matches ID "5".
            If Dat.Rows(i).Item("ID").ToString = pIdModels.ToString Then
                BLIC = bsiModelle.AddItem(BBI)
            Else
                bsiModelle.AddItem(BBI)
            End If
            AddHandler BBI.ItemClick, AddressOf Model_Changed
        Next
        Dat = Nothing

        ' Passing Nothing for e makes Model_Changed read the link's Item, which selects the model
        ' and loads its data.
        Model_Changed(BLIC, Nothing)

    End Sub

    ''' <summary>
    ''' The sender is late-bound: it is a bar item link when e is Nothing, and otherwise e.Item
    ''' supplies the values.
    ''' </summary>
    Private Sub Model_Changed(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
        End If
        RefreshHS(bsiModelle.Name)
    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick

        ' Commits a pending cell edit so the checks below see it.
        gvMain.CloseEditor()
        ' Both source and target must be filled in each row; the first empty one shows FE-GL-10
        ' and stops.
        For i = 0 To gvMain.RowCount - 1
            Dim intRelHand As Integer = gvMain.GetRowHandle(i)
            If gvMain.GetRowCellValue(intRelHand, "FELD_XML").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Att, "", "")
                Exit Sub
            End If

            If gvMain.GetRowCellValue(intRelHand, "FELD_WFP").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Att, "", "")
                Exit Sub
            End If

            ' When a price unit is chosen, a row that maps Holz.Preis to "HRD_PRS" plus that
            ' unit's TYP is rejected. For example, TYP 3 gives "HRD_PRS3".
            If uchPreisEinh.Value <> "" AndAlso gvMain.GetRowCellValue(intRelHand, "FELD_XML").ToString = "Holz.Preis" AndAlso gvMain.GetRowCellValue(intRelHand, "FELD_WFP").ToString = "HRD_PRS" + DorlaVex.C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID = " & CLng(uchPreisEinh.ValueID)).Rows(0)(0).ToString Then
                LanviVo.C_MssgBox.Meldung("FE-IE-05", LanviVo.ucMssgBoxTyp.Att, "", "")
                uchPreisEinh.Focus()
                Exit Sub
            End If
        Next

        ' Reached only when every row passed the checks.
        Modelle_Show()

    End Sub

    'End Modelle
#End Region

#Region "Bereich Close Show"
    Private Sub gvHS_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        Call JalviVia.C_GridDX.AllMenuInVisible(e)
    End Sub

#End Region
#End Region

#Region "Grid - Editor"
#Region "HS"
    Private Sub sbAdd_Click(sender As Object, e As EventArgs) Handles sbAdd.Click
        gvMain.AddNewRow()
    End Sub

    Private Sub sbDel_Click(sender As Object, e As EventArgs) Handles sbDel.Click
        ' Negative handles, such as the new-item row, are ignored.
        If gvMain.FocusedRowHandle >= 0 Then gvMain.DeleteRow(gvMain.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' Output is "KU_UID", a blank line, "MODELS_IMP_KOPF", then one line per row with three
    ''' tab-separated fields. Optional Habart and price-unit lines follow with an empty third field,
    ''' matching what RefreshHS reads back.
    ''' </summary>
    Private Function Models() As String
        gvMain.CloseEditor()
        Dim s As String = "KU_UID" & vbNewLine
        s &= vbNewLine & "MODELS_IMP_KOPF"
        For i As Integer = 0 To gvMain.RowCount - 1
            Dim intRelHand As Integer = gvMain.GetRowHandle(i)
            s &= vbNewLine & gvMain.GetRowCellValue(intRelHand, "FELD_XML") & vbTab & gvMain.GetRowCellValue(intRelHand, "FELD_WFP") & vbTab & gvMain.GetRowCellValue(intRelHand, "FIXTEXT").ToString
        Next

        'Habart

        If uchHabArt.ValueID <> "" Then s &= vbNewLine & uchHabArt.ValueID & vbTab & "HAB.ID_T_HABART" & vbTab

        ' Stores the unit's TYP rather than its ID, since RefreshHS looks the unit up by TYP.
        If uchPreisEinh.ValueID <> "" Then s &= vbNewLine & DorlaVex.C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID = " & CLng(uchPreisEinh.ValueID)).Rows(0)(0).ToString & vbTab & "PREISEINH" & vbTab

        Return s

    End Function
#End Region
#End Region

End Class
