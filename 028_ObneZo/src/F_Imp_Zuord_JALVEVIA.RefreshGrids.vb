' Shows, for the import model picked in the bsiModelle submenu, six grids of mapping rows that
' pair a source value with a catalogue ID chosen from a lookup, and checks those rows before the
' model editor opens. InitModelle rebuilds the submenu from one fixed entry plus the rows of
' wfp_MODELS_REL_SEL, then calls Model_Changed for the preselected link. Model_Changed copies that
' item's caption, tag and name onto bsiModelle, and all six Refresh methods then reload using the
' ID parsed from bsiModelle.Name. bsiModelle.Name is the shared state holding the current model ID
' as text. Option Strict Off lets Name take an Integer, lets IIf's Object result go into an
' Integer and lets sender.Item be late-bound.
Option Strict Off
Option Explicit On
Imports ObraBex.C_Control
Imports DorlaVex.C_Data
Imports CalbeTra.C_GlobalCore
Imports JalviVia.C_GridDX
Imports WfpLocCore.C_Loc
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports LanviVo.C_SharedData
Imports CalneRio

Partial Public Class F_Imp_Zuord_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Binds the ME mapping rows of the given model, then walks the view's columns. ME keeps its
    ''' default editor, ID_T_ME becomes an editable lookup over T_ME rows with HOLZ=1 that are not
    ''' marked UNZULASSIG, ordered by LDNR, and any other column is hidden.
    ''' </summary>
    Private Sub RefreshME(ByVal pIdModels As Integer)

        Dim Sql As String
        Dim c As Integer

        Sql = "SELECT ME,ID_T_ME FROM MODELS_IMP_T_ME " &
              "WHERE ID_MODELS = " & pIdModels

        gcME.DataSource = Table(Sql)

        With gvME
            For c = 0 To .Columns.Count - 1

                Select Case .Columns(c).FieldName

                    Case "ME"

                    Case "ID_T_ME"

                        ' Sql is reused for the lookup query once the grid is bound. ISNULL makes
                        ' a NULL UNZULASSIG count as allowed.
                        Sql = "SELECT ID,KURZ,LANG,LDNR FROM T_ME WHERE HOLZ=1 AND ISNULL(UNZULASSIG,0)=0  ORDER BY LDNR"
                        .Columns(c).Caption = Me.ColString("1582")

                        .Columns(c).ColumnEdit = FormatLookUpEdit(Table(Sql))
                        .Columns(c).OptionsColumn.AllowEdit = True

                    ' Hides any column the query returns beyond the two handled above.
                    Case Else
                        .Columns(c).Visible = False

                End Select
            Next c
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as RefreshME for wood types: HA stays as imported, and ID_T_HOLZART gets a
    ''' lookup over allowed T_HOLZART rows in LDNR order.
    ''' </summary>
    Private Sub RefreshHA(ByVal pIdModels As Integer)

        Dim Sql As String
        Dim c As Integer

        Sql = "SELECT HA,ID_T_HOLZART FROM MODELS_IMP_T_HOZART " &
              "WHERE ID_MODELS = " & pIdModels

        gcHA.DataSource = Table(Sql)

        With gvHA
            For c = 0 To .Columns.Count - 1

                Select Case .Columns(c).FieldName

                    Case "HA"

                    Case "ID_T_HOLZART"

                        Sql = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG   FROM T_HOLZART  WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 ORDER BY T_HOLZART.LDNR "
                        .Columns(c).Caption = Me.ColString("1504")

                        .Columns(c).ColumnEdit = FormatLookUpEdit(Table(Sql))
                        .Columns(c).OptionsColumn.AllowEdit = True

                    Case Else
                        .Columns(c).Visible = False

                End Select
            Next c
        End With
    End Sub

    ''' <summary>
    ''' Same pattern for GKL. ID_T_GKL is mapped through a lookup over allowed T_GKL rows.
    ''' </summary>
    Private Sub RefreshGKL(ByVal pIdModels As Integer)

        Dim Sql As String
        Dim c As Integer

        Sql = "SELECT GKL,ID_T_GKL FROM MODELS_IMP_T_GKL " &
              "WHERE ID_MODELS = " & pIdModels

        gcGKL.DataSource = Table(Sql)

        With gvGKL
            For c = 0 To .Columns.Count - 1

                Select Case .Columns(c).FieldName

                    Case "GKL"

                    Case "ID_T_GKL"

                        Sql = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG   FROM T_GKL  WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 ORDER BY T_GKL.LDNR "
                        .Columns(c).Caption = Me.ColString("1505")

                        .Columns(c).ColumnEdit = FormatLookUpEdit(Table(Sql))
                        .Columns(c).OptionsColumn.AllowEdit = True

                    Case Else
                        .Columns(c).Visible = False

                End Select
            Next c
        End With
    End Sub


    ''' <summary>
    ''' Binds the STKL range rows, where a diameter range (DM_VON to DM_BIS) and a ZD range map to a
    ''' T_STKL ID. The four bounds use the ##0.0 numeric pattern, which by the .NET meaning shows
    ''' one decimal and at least one integer digit, so 5 reads as 5.0.
    ''' </summary>
    Private Sub RefreshSTKL(ByVal pIdModels As Integer)

        Dim Sql As String
        Dim c As Integer

        Sql = "SELECT DM_VON,DM_BIS,ZD_VON,ZD_BIS,ID_T_STKL FROM MODELS_IMP_JALVEVIA_STKL " &
              "WHERE ID_MODELS = " & pIdModels

        gcSTKL.DataSource = Table(Sql)

        With gvSTKL
            For c = 0 To .Columns.Count - 1

                Select Case .Columns(c).FieldName

                    Case "DM_VON"
                        .Columns(c).ColumnEdit = FormatColNum("##0.0")

                    Case "DM_BIS"
                        .Columns(c).ColumnEdit = FormatColNum("##0.0")

                    Case "ZD_VON"
                        .Columns(c).ColumnEdit = FormatColNum("##0.0")

                    Case "ZD_BIS"
                        .Columns(c).ColumnEdit = FormatColNum("##0.0")

                    Case "ID_T_STKL"

                        ' Lookup over allowed T_STKL rows. The ISNULL test treats a missing
                        ' UNZULASSIG as allowed.
                        Sql = " Select T_STKL.ID, T_STKL.KURZ,T_STKL.LANG   FROM T_STKL  WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 ORDER BY T_STKL.LDNR "
                        .Columns(c).Caption = Me.ColString("1506")

                        .Columns(c).ColumnEdit = FormatLookUpEdit(Table(Sql))
                        .Columns(c).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(c).Visible = False

                End Select
            Next c
        End With
    End Sub

    'Holzsorten Standard Sägerundholzsortiment
    '---------------------------------------------------
    Private Sub RefreshHS_SAGE(ByVal pIdModels As Integer)

        Dim Sql As String
        Dim c As Integer

        ' Binds the sawlog Holzsorte rows, where an HA and GKL pair maps to a T_HOLZSORTE ID. Both
        ' text columns go through FormatColText(20). ID is selected but then falls to Case Else
        ' and is hidden.
        Sql = "SELECT ID,HA,GKL,ID_T_HOLZSORTE FROM MODELS_IMP_T_HOLZSORTE_SAEGE " &
              "WHERE ID_MODELS = " & pIdModels

        gcHSsage.DataSource = Table(Sql)

        With gvHSsage
            For c = 0 To .Columns.Count - 1

                Select Case .Columns(c).FieldName

                    Case "HA"
                        .Columns(c).ColumnEdit = FormatColText(20)

                    Case "GKL"
                        .Columns(c).ColumnEdit = FormatColText(20)

                    Case "ID_T_HOLZSORTE"

                        ' This lookup compares UNZULASSIG = 0 without ISNULL, so T_HOLZSORTE rows
                        ' whose UNZULASSIG is NULL do not match and are left out.
                        Sql = "SELECT ID,KURZ,LANG FROM T_HOLZSORTE WHERE UNZULASSIG = 0 ORDER BY LDNR"
                        .Columns(c).Caption = Me.ColString("491")

                        .Columns(c).ColumnEdit = FormatLookUpEdit(Table(Sql))
                        .Columns(c).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(c).Visible = False

                End Select
            Next c
        End With
    End Sub
    ' Industrieholzsortiment
    '------------------------------------ -
    Private Sub RefreshHS_IND(ByVal pIdModels As Integer)

        Dim Sql As String
        Dim c As Integer

        ' Industrial wood variant of RefreshHS_SAGE, adding a third source text column, HS, to the
        ' HA and GKL key.
        Sql = "SELECT ID,HA,GKL,HS,ID_T_HOLZSORTE FROM MODELS_IMP_T_HOLZSORTE_IND " &
              "WHERE ID_MODELS = " & pIdModels

        gcHSind.DataSource = Table(Sql)

        With gvHSind
            For c = 0 To .Columns.Count - 1

                Select Case .Columns(c).FieldName

                    Case "HA"
                        .Columns(c).ColumnEdit = FormatColText(20)

                    Case "GKL"
                        .Columns(c).ColumnEdit = FormatColText(20)

                    Case "HS"
                        .Columns(c).ColumnEdit = FormatColText(20)

                    Case "ID_T_HOLZSORTE"

                        Sql = "SELECT ID,KURZ,LANG FROM T_HOLZSORTE WHERE UNZULASSIG = 0 ORDER BY LDNR"
                        .Columns(c).Caption = Me.ColString("491")

                        .Columns(c).ColumnEdit = FormatLookUpEdit(Table(Sql))
                        .Columns(c).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(c).Visible = False

                End Select
            Next c
        End With
    End Sub


    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub

    ''' <summary>
    ''' Opens F_ModelsDX for the current model and then rebuilds the submenu, so renamed, added or
    ''' removed models appear while the same ID stays selected.
    ''' </summary>
    Private Sub Modelle_Show()

        Dim pIdmodels As Integer
        Dim pFrm As New F_ModelsDX

        ' IIf evaluates both branches and returns Object, which is implicitly converted to
        ' Integer. A Name of "17" gives 17, and a non-numeric Name gives 0.
        pIdmodels = IIf(IsNumeric(Me.bsiModelle.Name), Me.bsiModelle.Name, 0)

        Call pFrm.Run("IMPORT_IMPORTFHP", Me.Models, pIdmodels, Nothing)

        ' The form is disposed before the menu rebuild. Only the ID read beforehand is carried
        ' forward.
        pFrm.Dispose()
        pFrm = Nothing

        Call InitModelle(pIdmodels)

    End Sub

    ''' <summary>
    ''' Rebuilds the bsiModelle submenu and selects the entry whose ID equals pIdModels. If no entry
    ''' matches, the fixed first entry is selected, with ID 0.
    ''' </summary>
    Private Sub InitModelle(ByVal pIdModels As Integer)

        Dim bbiX As DevExpress.XtraBars.BarButtonItem
        Dim bliX As DevExpress.XtraBars.BarItemLink
        Dim dt As DataTable
        Dim c As Integer
        Dim ColString As Collection

        'Vorsorglich die gesamte MODELLE - Leiste löschen
        '-----------------------------------------------
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        ' Clearing comes after DisposeItems has released the old items and their Model_Changed
        ' handlers.
        bsiModelle.ItemLinks.Clear()

        'Menüpunkt IMPEX_HSMODELS
        '-------------------------
        ColString = LoadColString(0, "214", "")

        ' Fixed first entry: caption from ColString("214"), empty Tag, and Name 0, so choosing it
        ' reloads every grid for model ID 0.
        bbiX = New DevExpress.XtraBars.BarButtonItem(rcMain.Manager, ColString("214"))
        AddHandler bbiX.ItemClick, AddressOf Model_Changed
        bbiX.Tag = ""
        bbiX.Name = 0
        ' bliX starts as this entry's link, so it is what Model_Changed receives when no row below
        ' matches pIdModels.
        bliX = bsiModelle.AddItem(bbiX)

        'Relationen /Modelle holen Relation = IMPORT_IMPORTFHP
        '------------------------------------

        dt = Table("wfp_MODELS_REL_SEL",
                   {ParBindInt32("ID_USER", ID_User),
                    ParBindInt32("ID_ACL", ID_ACL),
                    ParBindNVarCh("RELATION", 70, "IMPORT_IMPORTFHP")})

        ' Each row returned for the current user, ACL and relation IMPORT_IMPORTFHP becomes a
        ' button. NAME is the caption, MODEL the Tag and ID the Name, stored as text.
        For c = 0 To dt.Rows.Count - 1

            bbiX = New DevExpress.XtraBars.BarButtonItem(rcMain.Manager, dt.Rows(c)("NAME").ToString)

            bbiX.Tag = dt.Rows(c)("MODEL").ToString
            bbiX.Name = dt.Rows(c)("ID").ToString

            ' Compares as strings. ID 17 with pIdModels 17 gives "17" = "17", so this link becomes
            ' the selection. If several rows match, the last one wins.
            If dt.Rows(c)("ID").ToString = pIdModels.ToString Then
                bliX = bsiModelle.AddItem(bbiX)
            Else
                bsiModelle.AddItem(bbiX)
            End If

            AddHandler bbiX.ItemClick, AddressOf Model_Changed
        Next c

        dt = Nothing

        'Gewählte Modell anzeigen
        '-------------------------
        Call Model_Changed(bliX, Nothing)

    End Sub

    ''' <summary>
    ''' Handles both menu clicks and the direct call from InitModelle. In the direct call e is
    ''' Nothing and sender is a BarItemLink, so its Item is read through late binding.
    ''' </summary>
    Private Sub Model_Changed(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        If e Is Nothing Then
            Me.bsiModelle.Caption = sender.Item.Caption
            Me.bsiModelle.Tag = sender.Item.Tag
            Me.bsiModelle.Name = sender.Item.Name
        Else
            Me.bsiModelle.Caption = e.Item.Caption
            Me.bsiModelle.Tag = e.Item.Tag
            Me.bsiModelle.Name = e.Item.Name
        End If

        ' All six grids reload for the ID now stored in bsiModelle.Name. CInt needs that Name to
        ' be numeric text, such as "0" for the fixed entry.
        Call RefreshHA(CInt((bsiModelle.Name)))
        Call RefreshGKL(CInt((bsiModelle.Name)))
        Call RefreshSTKL(CInt((bsiModelle.Name)))
        Call RefreshME(CInt((bsiModelle.Name)))
        Call RefreshHS_SAGE(CInt((bsiModelle.Name)))
        Call RefreshHS_IND(CInt((bsiModelle.Name)))

    End Sub

    ''' <summary>
    ''' Pushes pending cell edits into the bound tables, then checks the HA, GKL, STKL and ME grids
    ''' row by row before opening the model editor.
    ''' </summary>
    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick

        Dim X As Integer
        Dim IdZeile As Integer

        ' Closing the active editors and then updating the current rows commits a value still
        ' being typed. Without this, the checks below would read the old cell values.
        gvHA.CloseEditor()
        gvGKL.CloseEditor()
        gvSTKL.CloseEditor()
        gvME.CloseEditor()
        gvHSsage.CloseEditor()
        gvHSind.CloseEditor()
        gvHA.UpdateCurrentRow()
        gvGKL.UpdateCurrentRow()
        gvSTKL.UpdateCurrentRow()
        gvME.UpdateCurrentRow()
        gvHSsage.UpdateCurrentRow()
        gvHSind.UpdateCurrentRow()

        ' GetRowHandle turns the visible index into a row handle. An empty cell, including DBNull,
        ' which gives "" through ToString, shows hint FE-GL-10 and stops the handler before
        ' Modelle_Show.
        For X = 0 To Me.gvHA.RowCount - 1
            IdZeile = gvHA.GetRowHandle(X)

            If gvHA.GetRowCellValue(IdZeile, "HA").ToString = "" Then
                Meldung("FE-GL-10", ucMssgBoxTyp.Hinweis, "", "")
                Exit Sub
            End If

            If gvHA.GetRowCellValue(IdZeile, "ID_T_HOLZART").ToString = "" Then
                Meldung("FE-GL-10", ucMssgBoxTyp.Hinweis, "", "")
                Exit Sub
            End If
        Next


        For X = 0 To Me.gvGKL.RowCount - 1
            IdZeile = gvGKL.GetRowHandle(X)

            If gvGKL.GetRowCellValue(IdZeile, "GKL").ToString = "" Then
                Meldung("FE-GL-10", ucMssgBoxTyp.Hinweis, "", "")
                Exit Sub
            End If

            If gvGKL.GetRowCellValue(IdZeile, "ID_T_GKL").ToString = "" Then
                Meldung("FE-GL-10", ucMssgBoxTyp.Hinweis, "", "")
                Exit Sub
            End If
        Next

        For X = 0 To Me.gvSTKL.RowCount - 1
            IdZeile = gvSTKL.GetRowHandle(X)

            ' A range row fails only when all four bounds are empty. DM_VON 10 with the other
            ' three empty passes.
            If gvSTKL.GetRowCellValue(IdZeile, "DM_VON").ToString = "" And
               gvSTKL.GetRowCellValue(IdZeile, "DM_BIS").ToString = "" And
               gvSTKL.GetRowCellValue(IdZeile, "ZD_VON").ToString = "" And
               gvSTKL.GetRowCellValue(IdZeile, "ZD_BIS").ToString = "" Then
                Meldung("FE-GL-10", ucMssgBoxTyp.Hinweis, "", "")
                Exit Sub
            End If

            If gvSTKL.GetRowCellValue(IdZeile, "ID_T_STKL").ToString = "" Then
                Meldung("FE-GL-10", ucMssgBoxTyp.Hinweis, "", "")
                Exit Sub
            End If
        Next


        For X = 0 To Me.gvME.RowCount - 1
            IdZeile = gvME.GetRowHandle(X)

            If gvME.GetRowCellValue(IdZeile, "ME").ToString = "" Then
                Meldung("FE-GL-10", ucMssgBoxTyp.Hinweis, "", "")
                Exit Sub
            End If

            If gvME.GetRowCellValue(IdZeile, "ID_T_ME").ToString = "" Then
                Meldung("FE-GL-10", ucMssgBoxTyp.Hinweis, "", "")
                Exit Sub
            End If
        Next

        ' Reached only when every checked row has both its source value and its target ID filled.
        Modelle_Show()
    End Sub

    ''' <summary>
    ''' One handler serves the popup menus of all six grid views and passes the event arguments to
    ''' AllMenuInVisible.
    ''' </summary>
    Private Sub gvHS_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvSTKL.PopupMenuShowing,
                                                                                                                                gvGKL.PopupMenuShowing,
                                                                                                                                gvHA.PopupMenuShowing,
                                                                                                                                gvME.PopupMenuShowing,
                                                                                                                                gvHSsage.PopupMenuShowing,
                                                                                                                                gvHSind.PopupMenuShowing

        Call AllMenuInVisible(e)

    End Sub

End Class
