' Lets the user pick an import model from a ribbon submenu and shows seven grids that map the
' model's import values to reference table entries. Run localises the form, captions the grid
' views, builds the submenu with InitModelle and then shows the form modally. InitModelle fills
' the submenu from a stored procedure and selects an entry through Model_Changed. Model_Changed
' copies the chosen item's caption, tag and name onto bsiModelle and calls every Refresh method.
' The selected model id is kept as a string in bsiModelle.Name, and both the Refresh calls and the
' value Run returns read it from there.
Partial Public Class F_Imp_Zuord_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pIdModelsByRef is both the model to preselect and, once the dialog closes, the model that
    ''' was selected at close, or 0 when bsiModelle.Name is not numeric.
    ''' </summary>
    Public Sub Run(ByRef pIdModelsByRef As Integer)

        Call WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()


        gvHS.ViewCaption = ColString("491")
        gvHA.ViewCaption = ColString("487")
        gvGKL.ViewCaption = ColString("495")
        gvSTKL.ViewCaption = ColString("499")
        gvNA.ViewCaption = ColString("340")
        gvKALAMITAET.ViewCaption = ColString("949")
        gvRINDE.ViewCaption = ColString("515")
        ' Building the submenu also selects a model and loads all seven grids, so the grids are
        ' already filled when the dialog opens.
        InitModelle(pIdModelsByRef)
        bolLoad = False
        Me.ShowDialog()
        ' This runs only after ShowDialog returns, so it reports the model last selected in the
        ' submenu; the fallback entry, whose Name is 0, yields 0.
        pIdModelsByRef = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)


    End Sub


    ''' <summary>
    ''' Loads the rows that map import values to T_HOLZSORTE entries for one model and shapes the
    ''' grid: the HS column stays as bound, the ID column becomes an editable lookup over the
    ''' permitted reference entries, and any other column is hidden. The other Refresh methods
    ''' follow the same pattern with their own tables, columns and caption keys.
    ''' </summary>
    Private Sub RefreshHS(ByVal pIdModels As Integer)

        Dim strSQL As String = "SELECT HS,ID_T_HOLZSORTE FROM MODELS_IMP_T_HOZSORTE WHERE ID_MODELS = " & pIdModels
        gcHS.DataSource = DorlaVex.C_Data.Table(strSQL)
        With gvHS
            For i As Integer = 0 To .Columns.Count - 1
                ' The empty HS case leaves that column visible with its default settings, keeping
                ' it out of the Case Else that hides columns.
                Select Case .Columns(i).FieldName
                    Case "HS"
                    Case "ID_T_HOLZSORTE"
                        ' Only entries whose UNZULASSIG is null or 0 are offered in the lookup,
                        ' ordered by LDNR.
                        strSQL = "SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG, LDNR FROM T_HOLZSORTE WHERE ISNULL(T_HOLZSORTE.UNZULASSIG,0)=0  ORDER BY LDNR"
                        .Columns(i).Caption = ColString("1503")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(strSQL))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as RefreshHS, for MODELS_IMP_T_HOZART against T_HOLZART; this lookup query
    ''' orders by LDNR without returning it.
    ''' </summary>
    Private Sub RefreshHA(ByVal pIdModels As Integer)
        Dim strSQL As String
        strSQL = "SELECT HA,ID_T_HOLZART FROM MODELS_IMP_T_HOZART WHERE ID_MODELS = " & pIdModels
        gcHA.DataSource = DorlaVex.C_Data.Table(strSQL)
        With gvHA
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "HA"
                    Case "ID_T_HOLZART"
                        strSQL = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG   FROM T_HOLZART  WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 ORDER BY T_HOLZART.LDNR "
                        .Columns(i).Caption = ColString("1504")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(strSQL))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as RefreshHS, for MODELS_IMP_T_GKL against T_GKL.
    ''' </summary>
    Private Sub RefreshGKL(ByVal pIdModels As Integer)
        Dim strSQL As String
        strSQL = "SELECT GKL,ID_T_GKL FROM MODELS_IMP_T_GKL WHERE ID_MODELS = " & pIdModels
        gcGKL.DataSource = DorlaVex.C_Data.Table(strSQL)
        With gvGKL
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "GKL"
                    Case "ID_T_GKL"
                        strSQL = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG   FROM T_GKL  WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 ORDER BY T_GKL.LDNR "
                        .Columns(i).Caption = ColString("1505")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(strSQL))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as RefreshHS, for MODELS_IMP_T_STKL against T_STKL.
    ''' </summary>
    Private Sub RefreshSTKL(ByVal pIdModels As Integer)
        Dim strSQL As String
        strSQL = "SELECT STKL,ID_T_STKL FROM MODELS_IMP_T_STKL WHERE ID_MODELS = " & pIdModels
        gcSTKL.DataSource = DorlaVex.C_Data.Table(strSQL)
        With gvSTKL
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "STKL"
                    Case "ID_T_STKL"
                        strSQL = " Select T_STKL.ID, T_STKL.KURZ,T_STKL.LANG   FROM T_STKL  WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 ORDER BY T_STKL.LDNR "
                        .Columns(i).Caption = ColString("1506")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(strSQL))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as RefreshHS; the text column kept visible here is NUTZ and the lookup uses
    ''' T_NA.
    ''' </summary>
    Private Sub RefreshNA(ByVal pIdModels As Integer)
        Dim strSQL As String = "SELECT NUTZ,ID_T_NA FROM MODELS_IMP_T_NA WHERE ID_MODELS = " & pIdModels
        gcNA.DataSource = DorlaVex.C_Data.Table(strSQL)
        With gvNA
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "NUTZ"
                    Case "ID_T_NA"
                        strSQL = "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG, LDNR FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0  ORDER BY LDNR"
                        .Columns(i).Caption = ColString("1507")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(strSQL))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as RefreshHS; the visible text column is KAL and the lookup uses T_KALAMITAET.
    ''' </summary>
    Private Sub RefreshKALAMITAET(ByVal pIdModels As Integer)
        Dim strSQL As String
        strSQL = "SELECT KAL,ID_T_KALAMITAET FROM MODELS_IMP_T_KALAMITAET WHERE ID_MODELS = " & pIdModels
        gcKALAMITAET.DataSource = DorlaVex.C_Data.Table(strSQL)
        With gvKALAMITAET
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "KAL"
                    Case "ID_T_KALAMITAET"
                        strSQL = "SELECT T_KALAMITAET.ID, T_KALAMITAET.KURZ,T_KALAMITAET.LANG, LDNR FROM T_KALAMITAET WHERE ISNULL(T_KALAMITAET.UNZULASSIG,0)=0  ORDER BY LDNR"
                        .Columns(i).Caption = ColString("1508")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(strSQL))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as RefreshHS; the visible text column is ENTR and the lookup uses
    ''' T_RINDENKENNZ.
    ''' </summary>
    Private Sub RefreshRINDE(ByVal pIdModels As Integer)
        Dim strSQL As String
        strSQL = "SELECT ENTR,ID_T_RINDENKENNZ FROM MODELS_IMP_T_RINDENKENNZ WHERE ID_MODELS = " & pIdModels
        gcRINDE.DataSource = DorlaVex.C_Data.Table(strSQL)
        With gvRINDE
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ENTR"
                    Case "ID_T_RINDENKENNZ"
                        strSQL = "SELECT T_RINDENKENNZ.ID, T_RINDENKENNZ.KURZ,T_RINDENKENNZ.LANG, LDNR FROM T_RINDENKENNZ WHERE ISNULL(T_RINDENKENNZ.UNZULASSIG,0)=0  ORDER BY LDNR"
                        .Columns(i).Caption = ColString("1509")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(strSQL))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
    ''' <summary>
    ''' Opens the model management form on the current model and then rebuilds the submenu so that
    ''' changes made there are listed; if intIDModels is no longer among the rows, InitModelle
    ''' selects the fallback entry.
    ''' </summary>
    Private Sub Modelle_Show()
        Dim intIDModels As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        Dim frmModels As New CalneRio.F_ModelsDX
        Call frmModels.Run("IMPORT_IMPORTNGDATEI", Models(), intIDModels, Nothing)
        frmModels.Dispose()
        InitModelle(intIDModels)

    End Sub

    Private Sub InitModelle(ByVal pIdModels As Integer)
        ' Each rebuild creates new items, so the existing items and their Model_Changed handler
        ' are passed to C_Menu.DisposeItems before the links are cleared.
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()
        Dim colText As Collection = WfpLocCore.C_Loc.LoadColString(0, "214", "")
        ' The first entry is the fallback, with its caption from text key 214, an empty Tag and
        ' Name 0; bl points at it until a row matches pIdModels.
        Dim biClick As New DevExpress.XtraBars.BarButtonItem(rcMain.Manager, colText("214"))
        AddHandler biClick.ItemClick, AddressOf Model_Changed
        biClick.Tag = ""
        biClick.Name = 0
        Dim bl As DevExpress.XtraBars.BarItemLink = bsiModelle.AddItem(biClick)

        Dim strSQL As String = "wfp_MODELS_REL_SEL"
        ' Models are filtered by the current user, the ACL and the relation IMPORT_IMPORTNGDATEI,
        ' the same relation Modelle_Show passes to the model form.
        Dim parameters() As Microsoft.Data.SqlClient.SqlParameter = {DorlaVex.C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User), DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL), DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, "IMPORT_IMPORTNGDATEI")}
        Dim dtbMODELS As DataTable = DorlaVex.C_Data.Table(strSQL, parameters)
        For i As Integer = 0 To dtbMODELS.Rows.Count - 1

            biClick = New DevExpress.XtraBars.BarButtonItem(rcMain.Manager, dtbMODELS.Rows(i).Item("NAME").ToString)
            biClick.Tag = dtbMODELS.Rows(i).Item("MODEL").ToString
            biClick.Name = dtbMODELS.Rows(i).Item("ID").ToString
            ' Ids are compared as strings. For example, pIdModels 7 with rows whose IDs are 3 and
            ' 7 makes bl the link for 7, while pIdModels 0 with no row of ID 0 leaves bl on the
            ' fallback entry.
            If dtbMODELS.Rows(i).Item("ID").ToString = pIdModels.ToString Then
                bl = bsiModelle.AddItem(biClick)
            Else
                bsiModelle.AddItem(biClick)
            End If

            AddHandler biClick.ItemClick, AddressOf Model_Changed
        Next i
        dtbMODELS = Nothing
        ' Passing the link as sender with e Nothing selects that entry and loads the grids without
        ' a click.
        Model_Changed(bl, Nothing)
    End Sub

    ''' <summary>
    ''' Handles both a real click, where e.Item is the clicked item, and the direct call from
    ''' InitModelle, where sender is a BarItemLink whose Item is read through late binding.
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
        ' bsiModelle.Name is a string and is converted to Integer for each call; the fallback
        ' entry gives 0, so each grid then loads the rows with ID_MODELS = 0.
        RefreshHS(bsiModelle.Name)
        RefreshHA(bsiModelle.Name)
        RefreshGKL(bsiModelle.Name)
        RefreshSTKL(bsiModelle.Name)
        RefreshNA(bsiModelle.Name)
        RefreshKALAMITAET(bsiModelle.Name)
        RefreshRINDE(bsiModelle.Name)
    End Sub

End Class
