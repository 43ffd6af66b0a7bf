' Handles the ribbon buttons and column-model menu of the Hab data tab. Grid columns are reset and
' made visible by a caption check; saved column models are loaded from a stored procedure into a
' sub-menu, and the chosen model is applied. Most buttons pass the work to a child control (ucHDS,
' ucDocHDS, ucEudrDataEK), to c_hab or to a dialog form. Editing actions pass through gates in
' order: read-only check, then a selected item (IdItem > 0), then ucHDS.AllowEdit, then the
' runCustProc hook. Shared state is IdHabKopf (header), IdItem (selected row), _IsChanged after
' successful edits, and isLoad, which stops the grid reload while the control is loading.
Imports DorlaVex
Imports LanviVo
Imports JalviVia
Imports CalneRio
Imports MidetorNGrep
Imports CylaRa

Partial Public Class ucHabTabHabdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

    'GRID/Spalten
    ''' <summary>
    ''' DEV Spal-Na-men der Spalten übernehmen
    ''' </summary>
    ''' <param name="n_dxGRID"></param>
    ''' <remarks></remarks>
    Private Overloads Sub loaddxNull(ByRef n_dxGRID As DevExpress.XtraGrid.GridControl)
        Dim gvGridHAB As DevExpress.XtraGrid.Views.Grid.GridView
        gvGridHAB = n_dxGRID.MainView

        ' Every view-level state is reset first: grouping, filter, sorting, selection, column
        ' errors and group summaries. Column visibility is then worked out from a neutral layout.
        gvGridHAB.ClearGrouping()
        gvGridHAB.ClearColumnsFilter()
        gvGridHAB.ClearSorting()
        gvGridHAB.ClearSelection()
        gvGridHAB.ClearColumnErrors()
        gvGridHAB.ClearDocument()
        gvGridHAB.GroupSummary.Clear()

        ' Each column loses its summaries and is sized to its content. It is shown only if
        ' cl_ColumnCaptionHab.ColumnCaptionHab returns True for it. A hidden column also cannot be
        ' moved or chosen in the customization form, so the user cannot bring it back.
        For I As Integer = 0 To gvGridHAB.Columns.Count - 1
            gvGridHAB.Columns(I).Summary.Clear()
            gvGridHAB.Columns(I).BestFit()
            If cl_ColumnCaptionHab.ColumnCaptionHab(gvGridHAB.Columns(I)) Then
                gvGridHAB.Columns(I).Visible = True
            Else
                gvGridHAB.Columns(I).Visible = False
                gvGridHAB.Columns(I).OptionsColumn.AllowMove = False 'Anzeige nicht darstellbar
                gvGridHAB.Columns(I).OptionsColumn.ShowInCustomizationForm = False
            End If
        Next I
        ' Auto width is switched off so the BestFit widths set in the loop stay as they are and
        ' are not stretched to the grid width.
        gvGridHAB.OptionsView.ColumnAutoWidth = False
        gvGridHAB = Nothing
        ' SetDefaultColumn runs only after column visibility has been settled.
        SetDefaultColumn()
    End Sub
    ''' <summary>
    ''' Initialisieren des Modell Model_Columns in einer BarSubItem-Liste (auch PopUp möglich)
    ''' </summary>
    ''' <param name="bsiModel_Spalten">Name des Steuerelements</param>
    Private Sub InitModelle_Spalten(ByRef bsiModel_Spalten As DevExpress.XtraBars.BarSubItem, ByVal oldID_Model As Integer, ByVal ID_Model As Integer)
        Dim dt As DataTable
        Dim strColRelation As String = "F_HAB_GCHABDATEN"

        ' oldID_Model = -1 marks the first initialisation. The ID_Model passed in is then dropped
        ' and replaced by 0, so the standard-model lookup further down decides the selection.
        If oldID_Model = -1 Then
            ID_Model = 0
        End If
        ' The old item links go to C_Menu.DisposeItems together with the handler they were wired
        ' to, before Clear removes them from the sub-menu.
        CalneRio.C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf ModelColumn_Changed)

        bsiModel_Spalten.ItemLinks.Clear()
        ' The first entry is always the built-in standard model, with ID "0" and an empty Tag. The
        ' saved models follow in the order the procedure returns them.
        Dim item_standard As New DevExpress.XtraBars.BarButtonItem(rcHAB.Manager, colString.Item("214"))
        AddHandler item_standard.ItemClick, AddressOf ModelColumn_Changed
        item_standard.Tag = ""
        ' Name holds the model ID as text. The search below and ModelColumn_Changed read the ID
        ' back from Name.
        item_standard.Name = 0 'ID
        bsiModel_Spalten.AddItem(item_standard)

        Const PROC_NAME_SEL = "midetor_MODELS_REL_SEL"
        ' The procedure gets the current user, the ACL and the relation key F_HAB_GCHABDATEN, the
        ' same key bbiModelleHabdaten passes to the model editor. Each row it returns is read for
        ' its NAME, MODEL and ID columns.
        Dim Params() As Microsoft.Data.SqlClient.SqlParameter =
             {
             C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
         C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
         C_Data.ParBindNVarCh("RELATION", 70, strColRelation)
         }

        dt = C_Data.Table(PROC_NAME_SEL, Params)
        For I As Integer = 0 To dt.Rows.Count - 1
            Dim item_Model As New DevExpress.XtraBars.BarButtonItem(rcHAB.Manager, dt.Rows(I)("NAME").ToString)
            AddHandler item_Model.ItemClick, AddressOf ModelColumn_Changed
            ' Tag carries the row's MODEL value. It is copied onto the sub-menu's Tag when this
            ' entry is selected.
            item_Model.Tag = dt.Rows(I)("MODEL").ToString
            item_Model.Name = dt.Rows(I)("ID").ToString 'ID
            bsiModel_Spalten.AddItem(item_Model)
        Next I
        dt = Nothing

        ' On the first initialisation only, the standard model for the relation is looked up, and
        ' its ID replaces 0 if a row exists. The "0" prefix turns an empty ID into 0: "" gives "0"
        ' gives 0, and "15" gives "015" gives 15.
        If oldID_Model = -1 And ID_Model = 0 Then
            Dim dtstandard As DataTable
            dtstandard = C_Data.Table(C_Uni.StandardModel(strColRelation))
            If dtstandard.Rows.Count > 0 Then
                ID_Model = CInt("0" & dtstandard.Rows(0)("ID").ToString)
            End If
            dtstandard = Nothing
        End If

        ' Linear search for the link whose Name equals ID_Model. iSet ends at ItemLinks.Count when
        ' nothing matches. Example: with links "0", "7", "12", ID_Model 12 gives iSet 2, while
        ' ID_Model 9 gives iSet 3.
        Dim iSet = 0
        For Each item As DevExpress.XtraBars.BarItemLink In bsiModel_Spalten.ItemLinks
            If item.Item.Name.ToString = ID_Model.ToString Then
                Exit For
            End If
            iSet += 1
        Next item

        ' The model is applied through ModelColumn_Changed in two cases: no entry matched, in
        ' which case it falls back to index 0 (the standard entry), or the ID changed against the
        ' one before. Otherwise only caption, tag and name are copied, and the grid is not
        ' reloaded.
        If iSet = bsiModel_Spalten.ItemLinks.Count OrElse oldID_Model <> ID_Model Then
            'ist das 1. Model oder wurde aktualisiert 
            ModelColumn_Changed(bsiModel_Spalten.ItemLinks(IIf(iSet = bsiModel_Spalten.ItemLinks.Count, 0, iSet)), Nothing)
        Else
            bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks(iSet).Item.Caption.ToString
            bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks(iSet).Item.Tag
            bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks(iSet).Item.Name
        End If
    End Sub
    ''' <summary>
    ''' Serves as the click handler of every model entry. InitModelle_Spalten also calls it directly
    ''' with e = Nothing and a BarItemLink as sender. In both cases the chosen item's Caption, Tag
    ''' and Name (the model ID) are copied onto bsiModel_SpaltenHabdaten; sender.Item is resolved
    ''' late-bound.
    ''' </summary>
    Private Sub ModelColumn_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If e Is Nothing Then
            bsiModel_SpaltenHabdaten.Caption = sender.Item.Caption
            bsiModel_SpaltenHabdaten.Tag = sender.Item.Tag
            bsiModel_SpaltenHabdaten.Name = sender.Item.Name
        Else
            bsiModel_SpaltenHabdaten.Caption = e.Item.Caption
            bsiModel_SpaltenHabdaten.Tag = e.Item.Tag
            bsiModel_SpaltenHabdaten.Name = e.Item.Name
        End If
        ' While isLoad is set, only the selection is recorded. Otherwise the columns are cleared,
        ' the data is reloaded and loaddx rebuilds the layout for the model ID stored in Name.
        If Not isLoad Then
            gvHabdaten.Columns.Clear()
            RefreshData(-1)
            Call loaddx(gcHabdaten, bsiModel_SpaltenHabdaten.Name)
        End If
    End Sub

    Private Function runCustProc(ByVal pButton As String, ByVal pIdItem As Integer) As Boolean
        ' Runs the custom procedure for the current header under module "HAB". Callers treat a
        ' False result as a veto and skip their action.
        Return c_hab.runCustProc(IdHabKopf, "HAB", pButton, pIdItem, False, "")
    End Function

    ''' <summary>
    '''  Ausführung AddAktion (via CustomAction)
    ''' </summary>
    ''' <param name="pAction"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ExecuteCustomAddon(ByVal pAction As String) As Object
        ' The parameters are built from module "HAB", the header ID and the data grid view. The
        ' add-on then runs under form key F_HAB, and its result is returned unchanged.
        Dim cParam As FormActionParameter = FormActionParameter.FillParamters("HAB", IdHabKopf, gvHabdaten)
        Dim n_formAction As New C_FormAction(Me)
        Return n_formAction.ExecuteCustomAddOn("F_HAB", pAction, cParam)
    End Function

#Region "Button-ItemClick"
    Private Sub bbiDocNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        ' The three document buttons pass straight to the document child control, with no
        ' read-only or selection check here.
        ucDocHDS.OnActionDocNew()
    End Sub

    Private Sub bbiDocOpen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        ucDocHDS.OnActionDocOpen()
    End Sub

    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        ucDocHDS.OnActionDocDelete()
    End Sub

    Private Sub bbiMantel_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMantel.ItemClick
        ucHDS.OnActionMantelClick()
    End Sub

    Private Sub bbiMengen_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMengen.ItemClick
        ucHDS.OnActionMengenClick()
    End Sub

    ''' <summary>
    ''' Bearbeiten der Spalten-Modelle des Grids
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub bbiModelleHabdaten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelleHabdaten.ItemClick
        ' The current model ID is read from the sub-menu's Name; a non-numeric value, such as an
        ' empty Name, falls back to 0, the standard entry. oldID_Model keeps the value from before
        ' the editor runs, so InitModelle_Spalten can compare the two.
        Dim ID_Model As Integer = IIf(IsNumeric(bsiModel_SpaltenHabdaten.Name), bsiModel_SpaltenHabdaten.Name, 0)
        Dim oldID_Model As Integer = ID_Model
        Dim myStream As IO.Stream = New IO.MemoryStream
        ' The complete current grid layout is written to a memory stream and handed to the model
        ' editor.
        gcHabdaten.MainView.SaveLayoutToStream(myStream, DevExpress.Utils.OptionsLayoutBase.FullLayout)
        Dim fm As New F_ModelsDX
        fm.Run("F_HAB_GCHABDATEN", "", ID_Model, myStream)
        fm.Dispose()
        ' The menu is rebuilt after the editor closes, so added, renamed or deleted models appear.
        ' The model is applied again if the ID changed.
        InitModelle_Spalten(bsiModel_SpaltenHabdaten, oldID_Model, ID_Model)
    End Sub

    Private Sub bbiHabZertFill_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHabZertFill.ItemClick
        ' Without a header ID the button does nothing, with no message, unlike the checks that
        ' follow.
        If Me.IdHabKopf = 0 Then Exit Sub
        If Me.IsReadOnly Then
            'Nur Leseberechtigung auf diesen Bereich
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If IdItem <= 0 Then
            'Bitte zuerst einen Datensatz auswählen
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' Filling runs only if AllowEdit passes and the BEFUELLEZERT hook also passes. Afterwards
        ' the change flag, the buttons and the CLICK_HAB_ZERT event tell the host about the
        ' change.
        If ucHDS.AllowEdit() Then
            If runCustProc("BEFUELLEZERT", IdItem) Then
                'Funktion Befuellezert ausführen
                c_hab.Fill_HabZertifikateByID(IdItem, "HAB")
                Call C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Information, "", "")
                _IsChanged = True
                EnableButtons(True)
                RaiseEvent OnCustomAction(IdHabKopf, "CLICK_HAB_ZERT")
            End If
        End If
    End Sub

    Private Sub bbiHabZertAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHabZertAdd.ItemClick
        Dim dt As DataTable
        Dim NewId As Integer
        If Me.IsReadOnly Then
            'Nur Leseberechtigung auf diesen Bereich
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If IdItem <= 0 Then
            'Bitte zuerst einen Datensatz auswählen
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        If ucHDS.AllowEdit() Then
            Const PROC_NAME_SEL = "midetor_HAB_ZERT_EK_POPUP_SEL"
            Dim Params() As Microsoft.Data.SqlClient.SqlParameter =
   {
       C_Data.ParBindInt32("pID_HAB", IdItem)
   }

            ' Loads the candidate list for the selected item. An empty list shows a message and
            ' stops before the custom hook runs.
            dt = C_Data.Table(PROC_NAME_SEL, Params)
            If dt.Rows.Count = 0 Then
                Call C_MssgBox.Meldung("FE-G1-49", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If
            If runCustProc("EINFUEGENZERT", IdItem) Then
                Dim n_ZertId = 0
                Dim o_Fm As New F_GridHelp
                ' The selection form returns the chosen IDs as text, and the "0" prefix turns an
                ' empty selection into 0 ("" gives 0, "42" gives 42). Only a positive ID goes on
                ' to the insert.
                If o_Fm.Run(dt, "HAB_ZERT_EK") Then n_ZertId = CInt("0" & o_Fm.SelectedIds)
                If n_ZertId > 0 Then
                    _IsChanged = True
                    Dim prozent As String = ""
                    Dim dtzert As DataTable
                    ' The ID is appended directly after "=0", so 42 produces "ID =042", which the
                    ' database reads as 42. A row comes back only when that certificate has a
                    ' PROZENT value.
                    dtzert = C_Data.Table("SELECT ADR_ZERT.PROZENT FROM ADR_ZERT WHERE ADR_ZERT.PROZENT IS NOT NULL AND ADR_ZERT.ID =0" & n_ZertId)
                    If dtzert.Rows.Count > 0 Then
                        prozent = dtzert.Rows(0)("PROZENT").ToString
                    End If
                    dtzert = Nothing
                    Const PROC_NAME_INS = "midetor_HAB_ZERT_EK_INS"
                    Params =
                    {
                        C_Data.ParBindInt32("pID_HAB", IdItem),
                        C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindInt32("pID_ADR_ZERT", n_ZertId),
                        C_Data.ParBindDec("pPROZENT", 5, 2, If(prozent = "", Nothing, prozent.Replace(",", ".")))
                    }
                    ' The insert procedure returns the new row's ID in the first cell. The
                    ' certificate grid is then reloaded for the item.
                    NewId = C_Data.Table(PROC_NAME_INS, Params).Rows(0)(0)
                    Call RefreshHabZertificate(IdItem)
                End If
            End If
        End If
    End Sub

    Private Sub bbiHabZertDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHabZertDelete.ItemClick
        If Me.IsReadOnly Then
            'Nur Leseberechtigung auf diesen Bereich
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If IdItem <= 0 Then
            'Bitte zuerst einen Datensatz auswählen
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        ' Besides the main item, a certificate row must be focused in gvHabZertEK; a negative row
        ' handle means none is.
        If gvHabZertEK.FocusedRowHandle < 0 Then
            'Bitte zuerst einen Datensatz auswählen
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If ucHDS.AllowEdit() Then
            ' The certificate ID is read before the confirmation prompt; an empty ID becomes 0.
            Dim n_IdDel = CInt("0" & gvHabZertEK.GetDataRow(gvHabZertEK.FocusedRowHandle).Item("ID").ToString)
            Dim isOK As Boolean = False
            If runCustProc("LOESCHEZERT", IdItem) Then
                If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo, "", "") = vbYes Then
                    ' The delete runs inside a transaction. On an exception, the error text is
                    ' shown and the transaction rolled back; isOK then stays False, so neither the
                    ' change flag nor the refresh happens.
                    C_Data.BeginTransaction()
                    Try
                        C_Data.ExecuteSQL("midetor_HAB_ZERT_EK_DEL",
                                 {C_Data.ParBindInt32("pID", n_IdDel),
                                 C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User)
                                })
                        C_Data.Commit()
                        isOK = True
                    Catch ex As Exception
                        Call C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                        C_Data.Rollback()
                    End Try
                End If
            End If
            If isOK Then
                _IsChanged = True
                Call RefreshHabZertificate(IdItem)
            End If
        End If
    End Sub

    Private Sub bbiEUDR_New_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_New.ItemClick
        If Me.IsReadOnly Then
            'Nur Leseberechtigung auf diesen Bereich
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If IdItem <= 0 Then
            'Bitte zuerst einen Datensatz auswählen
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' The three EUDR buttons share the read-only and selection checks. Each sets ModuleId to
        ' the selected item before its call, so the child control acts on the current row.
        If ucHDS.AllowEdit() Then
            ucEudrDataEK.ModuleId = IdItem
            ucEudrDataEK.RelationEUDR_CreateAdd()
        End If
    End Sub

    Private Sub bbiEUDR_Add_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Add.ItemClick
        If Me.IsReadOnly Then
            'Nur Leseberechtigung auf diesen Bereich
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If IdItem <= 0 Then
            'Bitte zuerst einen Datensatz auswählen
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If ucHDS.AllowEdit() Then
            ucEudrDataEK.ModuleId = IdItem
            ' Same gates as the create button; only the add action differs.
            ucEudrDataEK.RelationEUDR_Add()
        End If
    End Sub

    Private Sub bbiEUDR_Del_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Del.ItemClick
        If Me.IsReadOnly Then
            'Nur Leseberechtigung auf diesen Bereich
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If IdItem <= 0 Then
            'Bitte zuerst einen Datensatz auswählen
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If ucHDS.AllowEdit() Then
            ucEudrDataEK.ModuleId = IdItem
            ' Same gates; removes the relation for the selected item.
            ucEudrDataEK.RelationEUDR_Remove()
        End If
    End Sub

    Private Sub bbiHoehen_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHoehen.ItemClick
        ucHDS.OnActionHoehenClick()
    End Sub

    Private Sub bbiCursorSteuerung_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCursorSteuerung.ItemClick
        ucHDS.OnActionCursorSteuerungClick()
    End Sub

    Private Sub bbiFolgeFelder_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFolgeFelder.ItemClick
        ucHDS.OnActionFolgeFelderClick()
    End Sub

    Private Sub bbiLosNeubildung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLosNeubildung.ItemClick
        ' Read-only only shows a message. Otherwise the lot is rebuilt for the header and the
        ' selected Art. On success the data is reloaded and REFRESH_LOS is raised with the
        ' selected item.
        If IsReadOnly Then
            Call C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
        Else
            Dim n_IDArt As Integer = GetSelectedHabArt()
            If c_hab.OnLosNeubildung_ItemClick(IdHabKopf, n_IDArt) Then
                _IsChanged = True
                RefreshData(-1)
                RaiseEvent OnCustomAction(IdItem, "REFRESH_LOS")
            End If
        End If
    End Sub

    Private Sub bbiLieferschein_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLieferschein.ItemClick
        If IsReadOnly Then
            Call C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
        Else
            If ucHDS.AllowEdit() Then
                ' The LIEFERSCHEIN hook gets the header ID, not IdItem. The grid is refreshed only
                ' when the modal form returns True.
                If runCustProc("LIEFERSCHEIN", IdHabKopf) Then
                    'Lieferschein'
                    Dim n_form As New F_BRIRIVO_AbgleichHAB()
                    If n_form.RunModal(IdHabKopf) Then RefreshGrid(-1)
                    n_form.Dispose()
                End If
            End If
        End If
    End Sub

    Private Sub bbiCIM_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCIM.ItemClick
        c_hab.OnCIM_ItemClick(Me.ParentForm, IdHabKopf)
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim fn As New F_Alert
        fn.RunInForm("HAB_KOPF", IdHabKopf)
        fn.Dispose()
    End Sub

    Private Sub bbiNHholzBuchen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNHholzBuchen.ItemClick
        Dim nHab_Art As Integer = GetSelectedHabArt()
        ' Nothing happens when no Art is selected. A positive returned ID is the new record, and
        ' the data refresh and the REFRESH_HDSCHANGE event use it.
        If nHab_Art = 0 Then Exit Sub
        Dim n_IDHdsNew As Integer = c_hab.OnNHholzBuchen_ItemClick(IdHabKopf, nHab_Art)
        If n_IDHdsNew > 0 Then
            RefreshData(n_IDHdsNew)
            RaiseEvent OnCustomAction(n_IDHdsNew, "REFRESH_HDSCHANGE")
            EnableButtons(True)
            _IsChanged = True
        End If
    End Sub

    Private Sub bbiVermDokument_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVermDokument.ItemClick
        If IdItem <= 0 Then
            'Bitte zuerst einen Datensatz auswählen
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' The grid is refreshed for the item only when the document action returns True.
        If c_hab.OnVermarkungDocOpen_ItemClick(IdItem) Then RefreshGrid(IdItem)
    End Sub

    Private Sub bbiRechDefault_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRechDefault.ItemClick
        Dim nHabId As Integer = GetSelectedHabArt()
        ' Opens the invoice data form with the read-only flag and the selected Art. The grid is
        ' refreshed for the item whatever the form's result.
        c_mdiRun.RunF_HAB_Rech_Data(Me.ParentForm, Me.IdHabKopf, IdItem, IsReadOnly, "HAB", nHabId)
        RefreshGrid(IdItem)
    End Sub

    Private Sub bbiPreiskalkulation_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPreiskalkulation.ItemClick
        Dim fm As New F_HAB_Preiskalkulation
        fm.Run(IdHabKopf, Me.IsReadOnly)
        fm.Dispose()
    End Sub

    Private Sub bbiAuftrag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuftrag.ItemClick
        Dim n_bOK As Boolean
        Dim fm As New F_HAB_Auftrag
        ' The order dialog is opened for the header with the read-only flag. Only a True result
        ' sets the change flag.
        n_bOK = fm.Run(IdHabKopf, 0, Me.IsReadOnly, "HAB")
        fm.Dispose()
        If n_bOK Then
            _IsChanged = True
        End If
    End Sub

    Private Sub bbiNatural_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNatural.ItemClick
        Dim n_bOK As Boolean
        Dim fm As New F_HAB_Natural
        ' Same pattern as the order dialog: a True result marks the control as changed.
        n_bOK = fm.Run(IdHabKopf, 0, Me.IsReadOnly, "HAB")
        fm.Dispose()
        If n_bOK Then
            _IsChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Start Anzeige Info - DetailinFo (unbound)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        ' The detail info needs a selected item. The form is opened and disposed synchronously.
        If IdItem <= 0 Then
            'Bitte zuerst einen Datensatz auswählen
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim fm As New F_DetailInfo()
        fm.Run(IdItem, "HAB")
        fm.Dispose()
    End Sub

    Private Sub bbiAusdruckEinfachHolz_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAusdruckEinfachHolz.ItemClick
        Dim n_cReport As DevExpress.XtraReports.UI.XtraReport
        ' A non-empty Tag is treated as a template file path. A missing file shows a message with
        ' path and caption and stops. An empty Tag skips the check, and GenerateReport receives it
        ' as it is.
        If bbiAusdruckEinfachHolz.Tag <> "" Then
            Dim fi_file As IO.FileInfo
            Dim n_vorlage As String
            fi_file = New IO.FileInfo(bbiAusdruckEinfachHolz.Tag)
            If fi_file.Exists Then
                n_vorlage = bbiAusdruckEinfachHolz.Tag
            Else
                C_MssgBox.Meldung("FE-GL-25 {" & bbiAusdruckEinfachHolz.Tag & "}{" & bbiAusdruckEinfachHolz.Caption & "}", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If
        End If
        'Buchung nach jedem Ausdruck
        If runCustProc("DRUCK", IdItem) Then
            ' The report is built only after the DRUCK hook passes. ModifyReportsList runs once
            ' the print dialog has closed.
            n_cReport = c_hab.GenerateReport(IdHabKopf, bbiAusdruckEinfachHolz.Tag)
            Dim fm As New F_R_PrintRibb
            fm.PrintReport(n_cReport)
            fm.ShowDialog()
            fm.Dispose()
            ModifyReportsList()
        End If
    End Sub

    Private Sub bbiEmailHab_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmailHab.ItemClick
        ' The mail action gets the header ID and the button's Tag, the same way the print button
        ' uses its Tag.
        c_hab.OnEmailHab_ItemClick(IdHabKopf, bbiEmailHab.Tag)
    End Sub

    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick, bbiVersandMailDruckBckg.ItemClick
        ' Runs only for a saved header. The background button sends asynchronously and the other
        ' button synchronously.
        If Me.IdHabKopf > 0 Then
            Dim n_VersandMailModul As New C_VersandMail(Me.ParentForm)
            Dim n_Asynchron As Boolean = If(e.Item Is bbiVersandMailDruckBckg, True, False)
            n_VersandMailModul.AddDataForSend(Me.IdHabKopf, "F_HAB", n_Asynchron)
        End If
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The preview title joins the control's Text and a text resource, separated by spaces.
        Call C_PrintXtra.DruckPreview(gcHabdaten, Me.Text & "      " & colString.Item("582"), 1)
    End Sub

    Private Sub bbiHDSUbernehmen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHDSUbernehmen.ItemClick
        ' This button only shows a message and does nothing else.
        Call C_MssgBox.Meldung("FE-G1-05", ucMssgBoxTyp.Critical, "", "")
    End Sub

    Private Sub bbiEinzelstamm_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEinzelstamm.ItemClick
        Dim fn As New F_HAB_Einzelstamm
        ' The single-trunk form gets 0 as its first argument and the header ID as its second.
        fn.Run(0, IdHabKopf)
        fn.Dispose()
    End Sub

    ''' <summary>
    ''' Export Excel Word PDF Text Html XDoc
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub bbiExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick,
             bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick 'XDoc als TEXT
        ' One handler serves every export button. The clicked item is passed on, and c_grid.Export
        ' chooses the format from it.
        c_grid.Export(gcHabdaten, gvHabdaten, e.Item)
    End Sub

#End Region

End Class
