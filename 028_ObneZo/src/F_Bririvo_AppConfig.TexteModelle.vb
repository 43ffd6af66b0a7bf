' Handles the translation-text grid, the model selector and edit mode of the app configuration
' form. InitModelle fills the model menu from the database and selects an entry through
' Model_Changed, which stores the model ID as text in bsiModelle.Name and calls RefreshData.
' RefreshTexte loads that model's text rows into dtTexte, binds it to gvText and sets up its
' columns; OnFieldSelectionChanged keeps dtTexte in step with the fields chosen in the sub-grids.
' Toggling btsiEdit switches every control between view and edit mode, and leaving edit mode
' offers to save once CheckOnSave passes.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Renames the GB and SI codes to EN and SL so they match the TEXT_EN and TEXT_SL column
    ''' suffixes loaded by RefreshTexte, then appends Hungarian and Russian.
    ''' </summary>
    Private Function getLanguageList() As List(Of CalbeTra.MyList)
        Dim AktList As List(Of CalbeTra.MyList) = CalneRio.C_Uni.getLanguageList
        For I As Integer = 0 To AktList.Count - 1
            Select Case AktList(I).Name
                Case "GB"
                    AktList(I).Name = "EN"
                Case "SI"
                    AktList(I).Name = "SL"
            End Select
        Next I
        ' The current count is read before each Add, so with three base languages HU is passed 3
        ' and RU is passed 4.
        AktList.Add(New CalbeTra.MyList("HU", AktList.Count, ColString("5408"), "Magyar"))
        AktList.Add(New CalbeTra.MyList("RU", AktList.Count, ColString("5409"), "Русский"))
        Return AktList
    End Function

    ''' <summary>
    ''' Adds or drops the dtTexte row for one field, keyed by NAME, MODUL and QUELLE. Adding a field
    ''' that already has a row does nothing, and removing a field without a row does nothing.
    ''' </summary>
    Private Sub OnFieldSelectionChanged(ByVal pIsAdded As Boolean, _
                                        ByVal pModulName As String, _
                                        ByVal pModulQuelle As String, _
                                        ByVal pField As String, _
                                        ByVal pCaption As String)
        ' Deleted rows are skipped first because reading their cells throws. Null cells are
        ' skipped before Equals, which compares the boxed values exactly, with case counting.
        Dim row = (From r In dtTexte Select r Where r.RowState <> DataRowState.Deleted AndAlso Not r.IsNull("NAME") AndAlso r("NAME").Equals(pField) AndAlso Not r.IsNull("MODUL") AndAlso r("MODUL").Equals(pModulName) AndAlso Not r.IsNull("QUELLE") AndAlso r("QUELLE").Equals(pModulQuelle)).FirstOrDefault()
        If pIsAdded Then
            If row Is Nothing Then
                Dim newRow As DataRow = dtTexte.NewRow()
                ' Both IDs start at 0 as placeholders for a row that is not yet in the database.
                newRow("ID") = 0
                newRow("ID_JALVEVIA_APP_KONFIG_KOPF") = 0
                newRow("MODUL") = pModulName
                newRow("QUELLE") = pModulQuelle
                newRow("NAME") = pField
                newRow("TEXT") = pCaption
                dtTexte.Rows.Add(newRow)
            End If
        Else
            If row IsNot Nothing Then
                ' Rows.Remove detaches the row from the table outright rather than marking it
                ' Deleted.
                dtTexte.Rows.Remove(row)
            End If
        End If
        gvText.RefreshData()
    End Sub

    ''' <summary>
    ''' Captions and editors are set by field name. MODUL and QUELLE are read-only, and those two
    ''' plus the ID delete-button column are pinned left. TEXT holds German.
    ''' </summary>
    Private Sub SetTexteColumns()
        Dim aktLanguage As String = getSelectedLanguages()
        With gvText
            For I As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(I).FieldName
                    Case "ID"
                        .Columns(I).Caption = ColString("11")
                        .Columns(I).ColumnEdit = JalviVia.C_GridDX.FormatButtonEdit("DELETE", AddressOf ButtonDeleteTextClick)
                        .Columns(I).OptionsColumn.AllowFocus = False
                        .Columns(I).OptionsColumn.TabStop = False
                        .Columns(I).Fixed = FixedStyle.Left
                    Case "MODUL"
                        .Columns(I).Caption = ColString("1169")
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(I))
                        .Columns(I).Fixed = FixedStyle.Left
                    Case "QUELLE"
                        .Columns(I).Caption = ColString("1761")
                        JalviVia.C_GridDX.ColumnReadOnly(.Columns(I))
                        .Columns(I).Fixed = FixedStyle.Left
                    Case "NAME"
                        .Columns(I).Caption = ColString("4261")
                        .Columns(I).ColumnEdit = JalviVia.C_GridDX.FormatColText(50)
                    Case "TEXT"
                        .Columns(I).Caption = ColString("4262") & " (DE)"
                        .Columns(I).ColumnEdit = JalviVia.C_GridDX.FormatColText(250)
                    ' Any other column, such as IS_CHANGED or the header ID, stays hidden. A
                    ' TEXT_xx column is shown only if getSelectedLanguages contains its suffix.
                    ' The test is a substring check, so the suffix may appear anywhere in that
                    ' string.
                    Case Else
                        Dim bolVisible As Boolean = False
                        If .Columns(I).FieldName.StartsWith("TEXT_") Then
                            Dim colLanguage As String = .Columns(I).FieldName.Replace("TEXT_", "")
                            .Columns(I).ColumnEdit = JalviVia.C_GridDX.FormatColText(250)
                            ' The language code is kept in Tag, for example "HU" for TEXT_HU.
                            .Columns(I).Tag = colLanguage
                            .Columns(I).Caption = ColString("4262") & String.Format(" ({0})", colLanguage)
                            bolVisible = aktLanguage.Contains(colLanguage)
                        End If
                        .Columns(I).Visible = bolVisible
                        .Columns(I).OptionsColumn.AllowEdit = bolVisible
                        .Columns(I).OptionsColumn.ShowInCustomizationForm = bolVisible
                End Select
            Next I
        End With
    End Sub

    ''' <summary>
    ''' Reloads dtTexte for one model and rebuilds the grid from it.
    ''' </summary>
    Private Sub RefreshTexte(pIdModel As String)
        Dim strSQL As String
        ' Val and CLng turn the argument into a number, so a non-numeric value becomes 0. A
        ' leading 0 is written before it: "12" gives ID_MODELS=012, which the database reads as
        ' 12. IS_CHANGED starts as a constant false bit on every row.
        strSQL = " SELECT T.ID,T.ID_JALVEVIA_APP_KONFIG_KOPF  , T.MODUL , QUELLE , T.NAME , T.TEXT , T.TEXT_EN , T.TEXT_CS , T.TEXT_SK , T.TEXT_HR , T.TEXT_SL , T.TEXT_HU , T.TEXT_RU , T.TEXT_PL , T.TEXT_IT , T.TEXT_NL , T.TEXT_BG , T.TEXT_RS , T.TEXT_MK , T.TEXT_BA , T.TEXT_RO , CAST(0 as bit) IS_CHANGED " & _
                  " FROM JALVEVIA_APP_KONFIG_TEXT T " & _
                  " LEFT JOIN JALVEVIA_APP_KONFIG_KOPF K ON K.ID = T.ID_JALVEVIA_APP_KONFIG_KOPF " & _
                  " WHERE ID_MODELS=0" & CLng(Val(pIdModel)) & _
                  " ORDER BY T.MODUL, T.QUELLE, T.NAME "
        dtTexte = DorlaVex.C_Data.Table(strSQL)

        gcText.DataSource = dtTexte

        ' Runs after the DataSource is set, because the columns it configures come from the bound
        ' table.
        SetTexteColumns()

        gcText.ForceInitialize()
        gvText.OptionsSelection.EnableAppearanceFocusedCell = False

        gvText.RefreshData()

        ' The string argument is converted to a number for this comparison, so model 0 skips the
        ' seeding below.
        If pIdModel > 0 Then
            Dim rowExists As Boolean = dtTexte.AsEnumerable().Any(Function(row) Not row.IsNull("QUELLE") AndAlso Not String.IsNullOrEmpty(row("QUELLE").ToString()))

            ' When no row of this model has a non-empty QUELLE yet, each of the four sub-grids is
            ' asked for its used strings.
            If Not rowExists Then
                ucTOgrid.GetUsedStringsStrings()
                ucSINgrid.GetUsedStringsStrings()
                ucTDNgrid.GetUsedStringsStrings()
                ucVertragGrid.GetUsedStringsStrings()
            End If
        End If


    End Sub
    ''' <summary>
    ''' Checking the button starts edit mode and clears bolSaved. Unchecking it offers to save the
    ''' current model, but only when the ID is above 0 and the model has not been saved.
    ''' </summary>
    Private Sub btsiEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btsiEdit.ItemClick
        If btsiEdit.Checked Then
            bolSaved = False
        Else
            ' A non-numeric Name gives 0, so the "no model" entry is never saved.
            Dim Id_ModelToSave As Integer = If(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
            If Id_ModelToSave > 0 And Not bolSaved Then
                If LanviVo.C_MssgBox.Meldung("SI-LG-06{" & bsiModelle.Caption & "}", LanviVo.ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
                    If CheckOnSave() Then
                        SaveData(Id_ModelToSave)
                        RefreshData(Id_ModelToSave)
                    Else
                        ' A failed check puts the button back into edit mode, so the invalid input
                        ' stays editable.
                        btsiEdit.Checked = True
                    End If
                Else
                    ' Declining sets bolSaved, so the question is not asked again until edit mode
                    ' is re-entered.
                    bolSaved = True
                End If
            End If


        End If
        EnableButtons(Not (btsiEdit.Checked))
    End Sub
    Private Sub BtsiEdit_CheckedChanged(ByVal sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btsiEdit.CheckedChanged

    End Sub
    ''' <summary>
    ''' pValue True means view mode. Model selection, close and import/export work only there, while
    ''' the layout group, colours, model management, the grid's new-item row and language choice
    ''' work only in edit mode.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bsiModelle.Enabled = pValue
        bbiClose.Enabled = pValue
        bbiModelle.Enabled = Not pValue
        bbiExportConfig.Enabled = pValue
        bbiImportConfig.Enabled = pValue
        cpeFarbeBackground.Enabled = Not pValue
        cpeFarbeHaupt.Enabled = Not pValue
        cpeFarbeText.Enabled = Not pValue

        ucTOgrid.EnableButtons(pValue)
        ucTOgridFilter.EnableButtons(pValue)
        ucTDNgrid.EnableButtons(pValue)
        ucSINgrid.EnableButtons(pValue)
        ucSINgridFilter.EnableButtons(pValue)
        ucVertragGrid.EnableButtons(pValue)

        gvText.OptionsBehavior.Editable = Not pValue
        gvText.OptionsView.NewItemRowPosition = If(pValue, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom)
        gvText.OptionsCustomization.AllowSort = pValue

        clbLanguage.ReadOnly = pValue
        For i As Integer = 0 To gvText.Columns.Count - 1
            With gvText.Columns(i)
                Select Case .FieldName
                    Case "ID"
                        ' In edit mode the ID column can be focused and edited so its delete
                        ' button can be pressed. ReadOnly keeps the ID value itself from changing.
                        .OptionsColumn.AllowEdit = Not pValue
                        .OptionsColumn.AllowFocus = Not pValue
                        .OptionsColumn.ReadOnly = Not pValue
                End Select
            End With
        Next i
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Acts only while the grid is editable and returns True when it did. A negative handle is the
    ''' new-item row, whose pending input is cancelled; any other focused row is deleted.
    ''' </summary>
    Private Function ButtonDeleteTextClick()
        If gvText.OptionsBehavior.Editable Then
            If gvText.FocusedRowHandle < 0 Then
                gvText.CloseEditor()
                gvText.CancelUpdateCurrentRow()
            Else
                gvText.DeleteRow(gvText.FocusedRowHandle)
            End If
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Opens the model dialog only after the current input passes CheckOnSave. If the dialog
    ''' returns True the data is saved under the model ID, and the menu is then rebuilt to reselect
    ''' that ID.
    ''' </summary>
    Private Sub Modelle_Show()
        Dim intIDModelToShow As Integer
        If CheckOnSave() Then
            intIDModelToShow = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
            Dim F As New CalneRio.F_ModelsDX
            If F.Run(strRelation, Models(), intIDModelToShow, Nothing) Then
                SaveData(intIDModelToShow)
            End If
            F.Dispose()
            InitModelle(intIDModelToShow)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the model menu. The first entry has Name 0 and Tag "", and each model row from the
    ''' stored procedure adds one entry, filtered by user, ACL and relation.
    ''' </summary>
    Private Sub InitModelle(ByVal pIdModels As Integer)
        ' The old items are disposed and their Model_Changed handler released before the links are
        ' cleared, so no stale handler stays attached.
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()

        ' This local ColString hides the form's ColString inside this method.
        Dim ColString = MidetorLocCore.C_Loc.LoadColString(0, "214", "")

        Dim bbi As New DevExpress.XtraBars.BarButtonItem(RibbonControl.Manager, ColString("214"))
        Dim biLink As DevExpress.XtraBars.BarItemLink
        AddHandler bbi.ItemClick, AddressOf Model_Changed
        bbi.Tag = ""
        bbi.Name = 0
        biLink = bsiModelle.AddItem(bbi)

        Dim dtModels As DataTable

        dtModels = DorlaVex.C_Data.Table("midetor_MODELS_REL_SEL", _
                                            {DorlaVex.C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User), _
                                             DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL), _
                                             DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, strRelation)})

        For i As Integer = 0 To dtModels.Rows.Count - 1
            bbi = New DevExpress.XtraBars.BarButtonItem(RibbonControl.Manager, dtModels.Rows(i)("NAME").ToString)
            bbi.Tag = dtModels.Rows(i)("MODEL").ToString
            bbi.Name = dtModels.Rows(i)("ID").ToString
            ' IDs are compared as text, so row ID 7 matches pIdModels 7 through "7" = "7". Without
            ' a match biLink stays on the first entry, and the selection falls back to model 0.
            If dtModels.Rows(i)("ID").ToString = pIdModels.ToString Then
                biLink = bsiModelle.AddItem(bbi)
            Else
                bsiModelle.AddItem(bbi)
            End If
            AddHandler bbi.ItemClick, AddressOf Model_Changed
        Next i
        dtModels = Nothing
        ' Passing Nothing for the event args tells Model_Changed to read the item from the link in
        ' sender.
        Model_Changed(biLink, Nothing)
    End Sub

    ''' <summary>
    ''' Called from a menu click (e set) or directly from InitModelle (e Nothing, sender a
    ''' BarItemLink). Either way the selected item's caption, tag and ID become the current model
    ''' before RefreshData runs.
    ''' </summary>
    Private Sub Model_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
        End If

        RefreshData(bsiModelle.Name)
    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        Modelle_Show()
    End Sub
    ''' <summary>
    ''' Joins the model fields of the four grids with "|", in the order TO, TDN, SIN, Vertrag.
    ''' </summary>
    Private Function Models() As String
        Models = ucTOgrid.GetModelFields & "|" & _
                ucTDNgrid.GetModelFields & "|" & _
                ucSINgrid.GetModelFields & "|" & _
                ucVertragGrid.GetModelFields
    End Function
    ''' <summary>
    ''' Validates in order: required fields under gcMain, the article SQL, then the text grid. The
    ''' first failure returns False.
    ''' </summary>
    Private Function CheckOnSave() As Boolean
        If Not (LanviVo.C_Layout.RequiredCheckDX("", gcMain)) Then
            Return False
        End If

        If Not (meSQLArtikel.Text = "") Then
            Dim SqlCheck As New SoltaRo.C_LogistikAppConfig
            DorlaVex.C_Data.BeginTransaction()
            Try
                ' Executes the generated SQL only to see whether it runs; the result is discarded
                ' and the rollback undoes any changes.
                DorlaVex.C_Data.Table(SqlCheck.SpecialStrUpd(meSQLArtikel.Text))
                DorlaVex.C_Data.Rollback()
            Catch ex As Exception
                DorlaVex.C_Data.Rollback()
                LanviVo.C_MssgBox.ucMssgBox(gcArtikelSQL.Text & vbNewLine & "Invalid SQL:" & vbNewLine & ex.Message, LanviVo.ucMssgBoxTyp.Critical, "", "")
                meSQLArtikel.Focus()
                Return False
            End Try
        End If

        If ValidGridText() = False Then
            Return False
        End If

        Return True
    End Function
End Class
