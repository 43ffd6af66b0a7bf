' Handles lot selection and column-layout models for the lot grid of the form. Pressing Ctrl in
' the lot header field fills a temporary table with the lots already on the current header. It
' offers them in a pick list, adding the matching lot templates in new-lot mode, and writes the
' choice back into the field. InitModelle_Spalten rebuilds a model submenu from the database and
' routes its item clicks to Model_ChangedLos or its siblings. The submenu's Name, Tag and Caption
' hold the current model, which Model_ChangedLos records before reloading the lot data and
' applying the model through loaddx.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns

Imports Microsoft.Data.SqlClient

Imports LanviVo
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Position
Imports LanviVo.C_SharedData
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Imports LanreTo
Imports WfpNGgen.C_Selection
Imports LanreTo.C_AppSettings
Imports CalneRio

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Opens a selection list for the lot field. Outside new-lot mode it lists only lots on this
    ''' header. In new-lot mode it also lists lot templates, returned with negated IDs, so the sign
    ''' of the picked value tells which table to read the lot number from.
    ''' </summary>
    Private Sub uctLosKopf_ValuePressCtrl() Handles uctLosKopf.ValuePressCtrl

        'Erfassungsart muss zuerts erfassst werden 
        If bbiLosNeubildung.Visibility = BarItemVisibility.Always AndAlso uchErfassungsart.Value = "" Then
            ' The template list is filtered by capture type and cannot be built without one, so
            ' the user is told and sent back to that field.
            Meldung("FE-HE-18", ucMssgBoxTyp.OKOnly, "", "")
            uchErfassungsart.Focus()
            Exit Sub
        End If

        ' Keeps one row per lot number with its lowest header-lot ID; rows 8 and 11 that both
        ' carry lot A1 collapse to ID 8. Every later query and the final drop refer to #LOS.
        Dim sSQL = "SELECT MIN(HAB_LOS_KOPF.ID) AS ID, HAB_LOS_KOPF.LOSNR " &
                   "INTO #LOS " &
                   "FROM HAB_LOS_KOPF " &
                   "WHERE HAB_LOS_KOPF.ID_HAB_KOPF = " & IdHabKopf & " " &
                   "GROUP BY HAB_LOS_KOPF.LOSNR"
        ExecuteSQL(sSQL)
        ' The Try opens only after #LOS exists, so the Finally drop runs even when the list or the
        ' lookup throws.
        Try

        If bbiLosNeubildung.Visibility <> BarItemVisibility.Always Then
            sSQL = "SELECT ID, LOSNR FROM #LOS ORDER BY LOSNR"
        Else
            'Losvorgabe in die lange Auswahlliste aufnehmen
            Dim local_cls As Collection = LoadColString(2, "2649,542,491,487,495,499,418,1625,571,515,728,340,949", "")

            Dim strFromWhere = ""
            ' Fills strFromWhere with the access condition for LOSVORGABE under the header's ACL;
            ' both halves of the union below reuse it.
            MainFromWhere("LOSVORGABE", "", strFromWhere, ucHabKopf.AclID)

            ' The first half lists visible templates with negated IDs, marked 'ja' when their lot
            ' number is already on this header. Its subquery keeps only permitted wood sorts
            ' linked to the chosen capture type; the "0" before ValueID keeps the SQL valid when
            ' it is empty and leaves a number unchanged ("5" becomes 05). The second half adds
            ' header lots without a visible template, padded with NULLs to the same 15 columns.
            ' ORDER BY 3 sorts by lot number, then ORDNUNG.
            sSQL = "SELECT -1*LOS_VORGABE.ID," &
                   "CASE WHEN #LOS.ID IS NULL THEN 'nein' ELSE 'ja' END AS [" & local_cls("2649") & "]," &
                   "LOS_VORGABE.LOSNR AS [" & local_cls("542") & "]," &
                   "T_HOLZSORTE.KURZ AS [" & local_cls("491") & "]," &
                   "T_HOLZART.KURZ AS [" & local_cls("487") & "]," &
                   "T_GKL.KURZ AS [" & local_cls("495") & "]," &
                   "T_STKLVON.KURZ AS [" & local_cls("499") & " " & local_cls("418") & "]," &
                   "T_STKLBIS.KURZ AS [" & local_cls("499") & " " & local_cls("1625") & "]," &
                   "CAST(LOS_VORGABE.LAENGE_VON as numeric(7," & GetAppSettings(Of Integer)("LAENGE_DEC") & ")) AS [" & local_cls("571") & " " & local_cls("418") & "]," &
                   "CAST(LOS_VORGABE.LAENGE_BIS as numeric(7," & GetAppSettings(Of Integer)("LAENGE_DEC") & ")) AS [" & local_cls("571") & " " & local_cls("1625") & "]," &
                   "T_NA.KURZ AS [" & local_cls("340") & "]," &
                   "T_KALAMITAET.KURZ AS [" & local_cls("949") & "]," &
                   "T_RINDENKENNZ.KURZ AS [" & local_cls("515") & "]," &
                   "ADR.KURZBEZEICHNUNG  AS [" & local_cls("728") & "]," &
                   "LOS_VORGABE.ORDNUNG" &
                   " FROM LOS_VORGABE" &
                   " LEFT JOIN #LOS ON #LOS.LOSNR = LOS_VORGABE.LOSNR" &
                   " LEFT JOIN ACL ON ACL.ID = LOS_VORGABE.ID_ACL_ORG" &
                   " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = LOS_VORGABE.ID_T_HOLZSORTE" &
                   " LEFT JOIN T_HOLZART ON T_HOLZART.ID = LOS_VORGABE.ID_T_HOLZART" &
                   " LEFT JOIN T_GKL ON T_GKL.ID = LOS_VORGABE.ID_T_GKL" &
                   " LEFT JOIN T_STKL T_STKLVON ON T_STKLVON.ID = LOS_VORGABE.ID_T_STKL_VON" &
                   " LEFT JOIN T_STKL T_STKLBIS ON T_STKLBIS.ID = LOS_VORGABE.ID_T_STKL_BIS" &
                   " LEFT JOIN T_KALAMITAET On T_KALAMITAET.ID = LOS_VORGABE.ID_T_KALAMITAET" &
                   " LEFT JOIN T_NA ON T_NA.ID = LOS_VORGABE.ID_T_NA" &
                   " LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = LOS_VORGABE.ID_T_RINDENKENNZ" &
                   " LEFT JOIN ADR  ON ADR.ID = LOS_VORGABE.ID_ADR" &
                   " WHERE " & strFromWhere &
                   " AND LOS_VORGABE.ID_T_HOLZSORTE IN (" &
                   "SELECT T_HOLZSORTE.ID" &
                   " FROM T_HOLZSORTE" &
                   " INNER JOIN TSP_ERFASSART_HS ON TSP_ERFASSART_HS.ID_T_HOLZSORTE = T_HOLZSORTE.ID" &
                   " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 And TSP_ERFASSART_HS.ID_T_ERFASSUNGSART = 0" & uchErfassungsart.ValueID & ")" &
                   " UNION ALL" &
                   " SELECT #LOS.ID,'ja' AS LOSINHAB,#LOS.LOSNR,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL" &
                   " FROM #LOS" &
                   " LEFT JOIN LOS_VORGABE ON #LOS.LOSNR = LOS_VORGABE.LOSNR AND " & strFromWhere &
                   " WHERE LOS_VORGABE.ID IS NULL" &
                   " ORDER BY 3,ORDNUNG"

        End If

        Dim count_row = 0

        ' GridHelp returns the picked row's first column in count_row; on a false result the field
        ' is left as it was.
        If GridHelp(Me, uctLosKopf.ValueCaption, count_row, sSQL) Then

            ' A negative value is a template: -37 reads LOS_VORGABE row 37. The Tag keeps the
            ' signed value, so the template origin stays visible.
            If count_row < 0 Then
                'los aus sp_los geholt, wenn =Los_Vorgabe.ID*-1 
                Dim dtLosVorgabe = Table("SELECT LOS_VORGABE.LOSNR FROM LOS_VORGABE WHERE ID = " & -1 * count_row)
                uctLosKopf.Tag = count_row.ToString
                uctLosKopf.Value = dtLosVorgabe.Rows(0)(0).ToString
                uctLosKopf.Controls("txtValue").Tag = ""
                dtLosVorgabe = Nothing
            Else
                ' A positive value is a header-lot ID; the leading "0" turns 12 into 012, which is
                ' the same number.
                Dim dtLosKopf = Table("SELECT LOSNR FROM HAB_LOS_KOPF WHERE ID =0" & count_row)
                uctLosKopf.Tag = count_row.ToString
                uctLosKopf.Value = dtLosKopf.Rows(0)(0).ToString
                uctLosKopf.Controls("txtValue").Tag = ""
                dtLosKopf = Nothing
            End If

            ' Moves focus on out of the field once a lot has been picked.
            SendKeys.Send("{TAB}")
        End If

        Finally
        ' Removes the temporary table on every path, including after an error.
        ExecuteSQL("DROP TABLE #LOS")
        End Try

    End Sub

    ''' <summary>
    ''' Serializes the lot grid's current layout into a memory stream and hands it, with the
    ''' relation name and the current model ID, to the model dialog.
    ''' </summary>
    Private Sub bbiModelleLos_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelleLos.ItemClick

        ' The submenu's Name holds the current model ID as text; a non-numeric Name counts as 0,
        ' the base item.
        Dim ID_Model As Integer = IIf(IsNumeric(bsiModel_SpaltenLos.Name), bsiModel_SpaltenLos.Name, 0)
        Dim oldID_Model As Integer = ID_Model

        Dim ms As System.IO.Stream = New System.IO.MemoryStream
        gcLosdaten.MainView.SaveLayoutToStream(ms, OptionsLayoutBase.FullLayout)

        Dim f_Model As New F_ModelsDX
        f_Model.Run("F_HAB_GCLOSDATEN", "", ID_Model, ms)

        f_Model.Dispose()

        ' The value before the dialog and the current one are both passed, so a model is reapplied
        ' when they differ.
        InitModelle_Spalten(bsiModel_SpaltenLos, oldID_Model, ID_Model)

    End Sub

    ''' <summary>
    ''' Rebuilds one model submenu, picking the relation by submenu; any other submenu is left
    ''' unchanged. oldID_Model -1 means first setup: the ID becomes 0 and is then replaced by the
    ''' relation's standard model if one exists.
    ''' </summary>
    Private Sub InitModelle_Spalten(ByRef bsiModel_Spalten As BarSubItem, oldID_Model As Integer, ID_Model As Integer)

        'Los oder polter of poldergruppe
        Dim strRelation = ""
        Select Case bsiModel_Spalten.Name
            Case bsiModel_SpaltenLos.Name : strRelation = "F_HAB_GCLOSDATEN"
            Case bsiModel_SpaltenPolter.Name : strRelation = "F_HAB_GCPOLTERDATEN"
            Case bsiModel_SpaltenHabdaten.Name : strRelation = "F_HAB_GCHABDATEN"
            Case Else : Exit Sub
        End Select

        If oldID_Model = -1 Then ID_Model = 0

        ' DisposeItems receives the same three handlers attached below, so items from the earlier
        ' build are released together with them before the links are cleared.
        CalneRio.C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf Model_ChangedLos, AddressOf Model_Changedpolter, AddressOf Model_ChangedHabdaten)

        bsiModel_Spalten.ItemLinks.Clear()

        ' The first item, Name 0 and empty Tag, stands for model ID 0 and is the fallback when the
        ' wanted ID is not in the list.
        Dim bbiBaM As New BarButtonItem(rcHAB.Manager, ColString.Item("214"))
        Select Case bsiModel_Spalten.Name
            Case bsiModel_SpaltenLos.Name : AddHandler bbiBaM.ItemClick, AddressOf Model_ChangedLos
            Case bsiModel_SpaltenPolter.Name : AddHandler bbiBaM.ItemClick, AddressOf Model_Changedpolter
            Case bsiModel_SpaltenHabdaten.Name : AddHandler bbiBaM.ItemClick, AddressOf Model_ChangedHabdaten
            Case Else : Exit Sub
        End Select
        bbiBaM.Tag = ""
        bbiBaM.Name = 0
        bsiModel_Spalten.AddItem(bbiBaM)

        ' Adds one item per stored model for this user, ACL and relation; Name holds the model ID,
        ' Tag the MODEL column.
        Dim dtModels = Table("wfp_MODELS_REL_SEL", New SqlParameter() _
                             {ParBindInt32("ID_USER", ID_User),
                              ParBindInt32("ID_ACL", ID_ACL),
                              ParBindNVarCh("RELATION", 70, strRelation)})
        For i = 0 To dtModels.Rows.Count - 1
            bbiBaM = New BarButtonItem(rcHAB.Manager, dtModels.Rows(i)("NAME").ToString)
            Select Case bsiModel_Spalten.Name
                Case bsiModel_SpaltenLos.Name : AddHandler bbiBaM.ItemClick, AddressOf Model_ChangedLos
                Case bsiModel_SpaltenPolter.Name : AddHandler bbiBaM.ItemClick, AddressOf Model_Changedpolter
                Case bsiModel_SpaltenHabdaten.Name : AddHandler bbiBaM.ItemClick, AddressOf Model_ChangedHabdaten
                Case Else : Exit Sub
            End Select
            bbiBaM.Tag = dtModels.Rows(i)("MODEL").ToString
            bbiBaM.Name = dtModels.Rows(i)("ID").ToString
            bsiModel_Spalten.AddItem(bbiBaM)
        Next
        dtModels = Nothing

        ' Only on first setup does the standard model replace ID 0; the "0" prefix gives 0 when
        ' the ID text is empty.
        If oldID_Model = -1 AndAlso ID_Model = 0 Then
            Dim dtStandardID = Table(C_Uni.StandardModel(strRelation))
            If dtStandardID.Rows.Count > 0 Then _
                ID_Model = "0" & dtStandardID.Rows(0)("ID").ToString
            dtStandardID = Nothing
        End If

        ' When nothing matches, the loop ends with i_Row equal to the link count. With names 0, 12
        ' and 15, ID 15 gives 2 and ID 20 gives 3.
        Dim i_Row = 0
        For i_Row = 0 To bsiModel_Spalten.ItemLinks.Count - 1
            If bsiModel_Spalten.ItemLinks.Item(i_Row).Item.Name.ToString = ID_Model.ToString Then Exit For
        Next

        ' A missing model falls back to the base item at index 0; that case and a changed ID both
        ' run the handler with e Nothing, which reloads the grid. Otherwise only caption, Tag and
        ' Name are synced and no reload happens.
        If i_Row = bsiModel_Spalten.ItemLinks.Count OrElse oldID_Model <> ID_Model Then
            Select Case bsiModel_Spalten.Name
                Case bsiModel_SpaltenLos.Name : Model_ChangedLos(bsiModel_Spalten.ItemLinks.Item(IIf(i_Row = bsiModel_Spalten.ItemLinks.Count, 0, i_Row)), Nothing)
                Case bsiModel_SpaltenPolter.Name : Model_Changedpolter(bsiModel_Spalten.ItemLinks.Item(IIf(i_Row = bsiModel_Spalten.ItemLinks.Count, 0, i_Row)), Nothing)
                Case bsiModel_SpaltenHabdaten.Name : Model_ChangedHabdaten(bsiModel_Spalten.ItemLinks.Item(IIf(i_Row = bsiModel_Spalten.ItemLinks.Count, 0, i_Row)), Nothing)
                Case Else : Exit Sub
            End Select
        Else
            bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks.Item(i_Row).Item.Caption
            bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks.Item(i_Row).Item.Tag
            bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks.Item(i_Row).Item.Name
        End If

    End Sub

    ''' <summary>
    ''' Serves menu clicks and direct calls from InitModelle_Spalten: when e is Nothing, sender is
    ''' the item link; otherwise the clicked item comes from e.
    ''' </summary>
    Private Sub Model_ChangedLos(sender As Object, e As ItemClickEventArgs)

        If e Is Nothing Then
            bsiModel_SpaltenLos.Caption = sender.Item.Caption
            bsiModel_SpaltenLos.Tag = sender.Item.Tag
            bsiModel_SpaltenLos.Name = sender.Item.Name
        Else
            bsiModel_SpaltenLos.Caption = e.Item.Caption
            bsiModel_SpaltenLos.Tag = e.Item.Tag
            bsiModel_SpaltenLos.Name = e.Item.Name
        End If


        ' While bolFromRun is set, only the submenu is updated and the grid stays untouched.
        If Not bolFromRun Then

            Dim i_ID As Integer = 0

            ' Takes the ID of the first selected data row, skipping negative handles such as group
            ' rows; it stays 0 when the grid is hidden or nothing is selected.
            If gcLosdaten.Visible Then
                For i = 0 To gvLosdaten.SelectedRowsCount - 1
                    If gvLosdaten.GetSelectedRows()(i) >= 0 Then
                        i_ID = gvLosdaten.GetDataRow(gvLosdaten.GetSelectedRows()(i))("ID")
                        Exit For
                    End If
                Next
            End If

            ' The data is reloaded with the remembered ID before the model is applied to the new
            ' columns.
            gvLosdaten.Columns.Clear()
            RefreshHabLosKopf(i_ID)

            loaddx(gcLosdaten, bsiModel_SpaltenLos.Name)

        End If

    End Sub

    ''' <summary>
    ''' Applies a stored model to a grid. Not binds tighter than And, so the grid is reset only when
    ''' loading fails and reset is allowed. A failed load without reset still captions the existing
    ''' columns, and any exception resets the grid whatever the flag.
    ''' </summary>
    Private Sub loaddx(ByRef gc As GridControl, ID_MODEL As Integer, bolAllowReset As Boolean)

        Try
            If Not New C_DxModel().GridModelLoad(gc, Nothing, ID_MODEL, True) And bolAllowReset Then
                loaddxNull(gc)
            Else
                Dim gv As GridView = gc.MainView
                ' Localizes each column caption through the lot or HAB helper; columns of other
                ' grids keep their captions.
                For i = gv.Columns.Count - 1 To 0 Step -1

                    Select Case gc.Name
                        Case gcLosdaten.Name : cl_ColumnCaptionHab.ColumnCaptionLos(gv.Columns(i))
                        Case gcHabdaten.Name : cl_ColumnCaptionHab.ColumnCaptionHab(gv.Columns(i))
                    End Select
                Next
                gv = Nothing
            End If
        Catch ex As Exception
            loaddxNull(gc)
        End Try

    End Sub

    ''' <summary>
    ''' Short form used by Model_ChangedLos; it always allows a reset.
    ''' </summary>
    Private Sub loaddx(ByRef gc As GridControl, ID_MODEL As Integer)
        loaddx(gc, ID_MODEL, True)
    End Sub

End Class
