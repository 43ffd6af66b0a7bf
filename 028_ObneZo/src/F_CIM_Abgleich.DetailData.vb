' Manages the detail rows of the form: Fill_HelpDatasource builds a help list of unassigned HAB
' quantities, grouped by HAB head, lot or polter, and caches it in _dataSourceHelp.
' GetHelpDataSource hands out a copy without entries already in DETAIL, and ShowGridHelp lets the
' user pick from it for the focused CIM head. Picked or prefilled entries become DETAIL rows
' through AddDetailData and are dropped through RemoveDetailData, and the grid is rebound via
' ActualizeGridDatasource after each batch. Fill_HelpDatasource must run before GetHelpDataSource
' or ShowGridHelp, because both read _dataSourceHelp.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports WfpAI
Imports LanviVo
Imports DorlaVex
Imports LanreTo
Imports CalneRio
Imports JaldeRio
Imports ObneZoTolls

Partial Public Class F_CIM_Abgleich
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region " Member"

    'private Variables

#End Region


#Region "Grid"


    ''' <summary>
    ''' Runs for every view the grid registers, but only detail views are configured, so the master
    ''' view keeps its own settings. Captions reuse the same ColString keys as Fill_HelpDatasource,
    ''' so help list and detail grid headings match.
    ''' </summary>
    Private Sub gcCIM_ViewRegistered(sender As Object, e As ViewOperationEventArgs) Handles gcCIM.ViewRegistered
        Dim lvGrid As DevExpress.XtraGrid.Views.Grid.GridView
        lvGrid = e.View
        If lvGrid.IsDetailView Then
            With lvGrid
                For lIdx = 0 To .Columns.Count - 1
                    'No editing for all columns except id_data 
                    If .Columns(lIdx).FieldName <> "ID_DATA" Then
                        .Columns(lIdx).OptionsColumn.AllowEdit = False
                        .Columns(lIdx).OptionsColumn.AllowFocus = False
                        .Columns(lIdx).OptionsColumn.ReadOnly = True
                        .Columns(lIdx).OptionsColumn.TabStop = False
                    End If

                    ' Any other column whose name starts with ID, such as ID_CIM_KOPF or
                    ' ID_HAB_KOPF, falls into the Else branch and is hidden and kept out of the
                    ' customization form.
                    Select Case .Columns(lIdx).FieldName
                        Case "ID_DATA"
                            .Columns(lIdx).Caption = ColString("11")
                            .Columns(lIdx).OptionsColumn.AllowEdit = True
                            .Columns(lIdx).OptionsColumn.AllowFocus = True
                            .Columns(lIdx).OptionsColumn.ReadOnly = False
                            .Columns(lIdx).OptionsColumn.TabStop = True
                            .Columns(lIdx).OptionsColumn.AllowShowHide = False
                            ' ID_DATA stays editable because its button editor is wired to
                            ' ShowGridHelp, and the user cannot hide it.
                            .Columns(lIdx).ColumnEdit = JalviVia.C_GridDX.FormatButtonEdit("DELETE", AddressOf ShowGridHelp)
                        Case "DATA_NAME"
                            ' Same rule as in Fill_HelpDatasource: the caption of bciLos or
                            ' bciPolter when checked, otherwise that of bciHabKopf.
                            .Columns(lIdx).Caption = If(bciLos.Checked, bciLos.Caption, If(bciPolter.Checked, bciPolter.Caption, bciHabKopf.Caption))
                        Case "HAB_KOPF_NAME"
                            .Columns(lIdx).Caption = ColString("432")
                        Case "HAB_KOPF_DATUM"
                            .Columns(lIdx).Caption = ColString("434")
                            JalviVia.C_GridDX.gvColumnFormat(.Columns(lIdx), "dd.MM.YYYY")
                        Case "HDS_KUBATUR"
                            .Columns(lIdx).Caption = ColString("576")
                            JalviVia.C_GridDX.gvColumnFormat(.Columns(lIdx), "0.00")
                        Case "HDS_ME"
                            .Columns(lIdx).Caption = ColString("723")
                        Case "HDS_ANZAHL"
                            .Columns(lIdx).Caption = ColString("3669")
                        Case Else
                            If .Columns(lIdx).FieldName.StartsWith("ID") Then
                                .Columns(lIdx).OptionsColumn.ShowInCustomizationForm = False
                                .Columns(lIdx).Visible = False
                            End If
                    End Select


                Next
            End With

            DetailGridViewApperance(lvGrid)
        End If
    End Sub

    ''' <summary>
    ''' Turns off grouping, filtering, the find panel, footer and auto width. BestFitColumns runs
    ''' last, so it sizes columns to the captions already set.
    ''' </summary>
    Private Sub DetailGridViewApperance(pGv As GridView)
        With pGv.OptionsView
            .ColumnAutoWidth = False
            .ShowFooter = False
            .ShowGroupPanel = False
        End With

        With pGv.OptionsCustomization
            .AllowGroup = False
            .AllowQuickHideColumns = False
            .AllowFilter = False
        End With

        With pGv.OptionsFind
            .AllowFindPanel = False
            .AlwaysVisible = False
        End With

        pGv.BestFitColumns()

    End Sub

#End Region

#Region "DataTableMethods"


    ''' <summary>
    ''' Appends one column per extra field returned by the procedure to the given table and fills it
    ''' per row, matching the table's ID against the result's ID_CIM_KOPF.
    ''' </summary>
    Private Sub RefreshDataDetailCustomFields(ByRef pDtSourceByRef As DataTable)
        ' Field(Of Integer) throws on a null ID, so every row needs an ID. The IDs go out as one
        ' comma-separated string; for example, IDs 4 and 7 become "4,7".
        Dim lId_s As List(Of Integer) = (From r In pDtSourceByRef Select r.Field(Of Integer)("ID")).ToList

        Dim lIds As String = String.Join(",", lId_s.ToArray)

        ''datasource only for detailgrid
        Dim lSql As String = "cust_wfp_CIM_KOPF_ABGLEICH_DATA_SEL"

        Dim lDtSource As DataTable

        Dim lPar(2) As Microsoft.Data.SqlClient.SqlParameter

        lPar(0) = DorlaVex.C_Data.ParBindNVarCh("pIDs_CIM", lIds.Length, lIds)
        lPar(1) = DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User)
        lPar(2) = DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)



        lDtSource = DorlaVex.C_Data.Table(lSql, lPar)


        For lFldIdx As Integer = 0 To lDtSource.Columns.Count - 1
            Dim lColName As String = lDtSource.Columns(lFldIdx).ColumnName

            ' New columns are named by their position in the result. With result columns
            ' ID_CIM_KOPF, A and B, the added columns are CUST_COL_1 and CUST_COL_2. A column of
            ' that name must not already exist in the table, or Columns.Add throws.
            If lColName <> "ID_CIM_KOPF" Then
                Dim lColName_new As String = "CUST_COL_" & lFldIdx.ToString

                Dim lColNew As New DataColumn(lColName_new, lDtSource.Columns(lFldIdx).DataType)
                lColNew.Caption = lDtSource.Columns(lFldIdx).Caption
                pDtSourceByRef.Columns.Add(lColNew)

                ' When the procedure returns no rows, the new columns are still added but stay
                ' empty.
                If lDtSource.Rows.Count > 0 Then
                    For lRowIdx As Integer = 0 To pDtSourceByRef.Rows.Count - 1
                        Dim lId_cimKopf As Integer = pDtSourceByRef.Rows(lRowIdx).Item("ID")

                        ' Only the first result row per ID_CIM_KOPF is used, and rows without a
                        ' match keep DBNull.
                        Dim lValue = (From r In lDtSource
                                      Where r.Field(Of Integer)("ID_CIM_KOPF") = lId_cimKopf).ToList.FirstOrDefault
                        If lValue IsNot Nothing Then
                            pDtSourceByRef.Rows(lRowIdx).Item(lColName_new) = lValue.Item(lDtSource.Columns(lFldIdx).ColumnName)
                        End If
                    Next
                End If

            End If

        Next

    End Sub


#End Region

#Region "DataMethods"

    Private Function Fill_HelpDatasource() As DataTable
        Dim lSqlWHere As String = ""

        ''Die erlaubten ACL kann filter
        Dim lDtAcl As DataTable = DorlaVex.C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & LanviVo.C_SharedData.ID_ACL)

        ' The first non-null level among ID_ACL_0 to ID_ACL_4 picks the filter. Level 0 limits the
        ' list to heads of the current ACL itself, while a higher level limits it to heads whose
        ' ACL shares that level's value. With no ACL row, or with all levels null, no WHERE is
        ' added.
        If lDtAcl.Rows.Count <> 0 Then
            If Not IsDBNull(lDtAcl.Rows(0).Item("ID_ACL_0")) Then
                lSqlWHere = "HAB_KOPF.ID_ACL = " & LanviVo.C_SharedData.ID_ACL
            ElseIf Not IsDBNull(lDtAcl.Rows(0).Item("ID_ACL_1")) Then
                lSqlWHere = "ACL.ID_ACL_1 = " & lDtAcl.Rows(0).Item("ID_ACL_1")
            ElseIf Not IsDBNull(lDtAcl.Rows(0).Item("ID_ACL_2")) Then
                lSqlWHere = "ACL.ID_ACL_2 = " & lDtAcl.Rows(0).Item("ID_ACL_2")
            ElseIf Not IsDBNull(lDtAcl.Rows(0).Item("ID_ACL_3")) Then
                lSqlWHere = "ACL.ID_ACL_3 = " & lDtAcl.Rows(0).Item("ID_ACL_3")
            ElseIf Not IsDBNull(lDtAcl.Rows(0).Item("ID_ACL_4")) Then
                lSqlWHere = "ACL.ID_ACL_4 = " & lDtAcl.Rows(0).Item("ID_ACL_4")
            End If
        End If

        lDtAcl = Nothing

        Dim lColHab As String = ""


        ' The group level sets both what H.ID holds and the GROUP BY, so one HAB head yields one
        ' help row per distinct lot, polter or head.
        Select Case GetAbgleichGroupLevel()
            Case "LOS"
                lColHab = "HAB.ID_LOS_KOPF"

            Case "POLTER"
                lColHab = "HAB.ID_POLTER"

            Case Else
                lColHab = "HAB.ID_HAB_KOPF"

        End Select


        Dim lSql As String
        ' Keeps only HAB rows that meet all of these: not yet tied to a CIM head, quantity above
        ' zero and a non-null group value. Their head must also have no rows in RECH_HOLZ_HAB and
        ' at most one distinct ID_T_ERFASSUNGSART. The two LEFT JOINs act as exclusions through
        ' the IS NULL tests.
        lSql = " SELECT  HAB.ID_HAB_KOPF," & lColHab & " ID , SUM(HAB.KUBATUR) SUM_KUBATUR " & _
          "  ,SUM(HAB.MENGE_ATTO) SUM_MENGE_ATTO,SUM(HAB.MENGE_LUTRO) SUM_MENGE_LUTRO  " & _
          " ,SUM(HAB.MENGE_RM) SUM_MENGE_RM, SUM(HAB.MENGE_SRM) SUM_MENGE_SRM   " & _
          " ,COUNT(HAB.ID) CNT	 " & _
            " FROM HAB " & _
            " INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " & _
            " LEFT JOIN ( SELECT DISTINCT HAB.ID_HAB_KOPF " & _
                    " FROM HAB_KOPF " & _
                    " INNER JOIN HAB ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " & _
                    " INNER JOIN RECH_HOLZ_HAB  ON HAB.ID = RECH_HOLZ_HAB.ID_HAB " & _
                    " )  R ON R.ID_HAB_KOPF = HAB.ID_HAB_KOPF " & _
            " LEFT JOIN ( SELECT DISTINCT HAB.ID_HAB_KOPF, " & _
                                            " COUNT( DISTINCT HAB.ID_T_ERFASSUNGSART) C " & _
                                            " FROM HAB_KOPF " & _
                                            " LEFT JOIN HAB ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " & _
                                            " GROUP BY  HAB.ID_HAB_KOPF " & _
                                            " HAVING  COUNT( DISTINCT HAB.ID_T_ERFASSUNGSART) > 1 " & _
                                            " ) E on E.ID_HAB_KOPF = HAB_KOPF.ID  " & _
             " WHERE HAB.ID_CIM_KOPF IS NULL AND ISNULL(HAB.KUBATUR,0) > 0 " & _
             " AND R.ID_HAB_KOPF IS NULL AND  E.ID_HAB_KOPF IS NULL " & _
             " AND " & lColHab & " IS NOT NULL " & _
             " GROUP BY HAB.ID_HAB_KOPF,  " & lColHab


        Dim lTbl_group As String = ""
        Dim lNameCol As String = ""

        ' The name join matches H.ID against HAB_LOS_KOPF or POLTER. It only finds rows when the
        ' checked item agrees with the level returned by GetAbgleichGroupLevel.
        If bciLos.Checked Then
            lTbl_group = " INNER JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = H.ID "
            lNameCol = "HAB_LOS_KOPF.LOSNR  "
        ElseIf bciPolter.Checked Then
            lTbl_group = " INNER JOIN POLTER ON POLTER.ID = H.ID "
            lNameCol = "POLTER.NUMMER  "
        Else
            lNameCol = "HAB_KOPF.NAME  "
        End If


        ' Only heads whose HAB_KOPF_DEF has no closing date are offered. The unit comes from the
        ' lowest-ID HAB row of the head that has a unit set. ORDER BY 3,4 sorts by DATA_NAME, then
        ' KOPF_NAME.
        lSql = " SELECT H.ID, H.ID_HAB_KOPF , " & lNameCol & " DATA_NAME " & _
                ",HAB_KOPF.NAME KOPF_NAME  , HAB_KOPF.DATUM_HAB  " & _
                ",H.SUM_KUBATUR  ,T_ME.KURZ T_ME_KURZ  " & _
                ",H.CNT ANZAHL  " & _
                "   FROM ( " & lSql & " ) H " & _
                " INNER JOIN HAB_KOPF ON H.ID_HAB_KOPF = HAB_KOPF.ID " & _
                " INNER JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID AND HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN IS NULL" & lTbl_group & _
                " LEFT JOIN HAB HDS ON HDS.ID_HAB_KOPF = HAB_KOPF.ID " & _
                          "AND HDS.ID = ( SELECT MIN(ID) FROM HAB WHERE ID_T_ME IS NOT NULL AND " & _
                            "  ID_HAB_KOPF = HAB_KOPF.ID " & _
                        " ) " & _
                " LEFT JOIN T_ME ON T_ME.ID = HDS.ID_T_ME " & _
                " LEFT JOIN ACL ON ACL.ID = HAB_KOPF.ID_ACL " & If(lSqlWHere <> "", "WHERE " & lSqlWHere, "") & _
                " ORDER BY  3,4  "


        ' The result stays in _dataSourceHelp for GetHelpDataSource, and the captions set below
        ' are the headings the help grid shows.
        _dataSourceHelp = DorlaVex.C_Data.Table(lSql)

        For lColIdx = 0 To _dataSourceHelp.Columns.Count - 1
            With _dataSourceHelp.Columns(lColIdx)
                Dim lColName = _dataSourceHelp.Columns(lColIdx).ColumnName

                Select Case lColName
                    Case "DATA_NAME"
                        .Caption = If(bciLos.Checked, bciLos.Caption, If(bciPolter.Checked, bciPolter.Caption, bciHabKopf.Caption))
                    Case "KOPF_NAME"
                        .Caption = ColString("432")
                    Case "DATUM_HAB"
                        .Caption = ColString("434")
                    Case "SUM_KUBATUR"
                        .Caption = ColString("576")
                    Case "T_ME_KURZ"
                        .Caption = ColString("723")
                    Case "ANZAHL"
                        .Caption = ColString("3669")
                End Select
            End With
        Next
        Return _dataSourceHelp
    End Function

    ''' <summary>
    ''' A pAction of 1 fills only CIM heads without detail rows (DATA_CNT null or 0), while any
    ''' other value clears DETAIL and refills every head. Each head's ID goes to DataZuorden, whose
    ''' rows must carry the help-list column names that AddDetailData reads.
    ''' </summary>
    Private Sub PrefillData(ByVal pAction As Integer)
        Dim lDtKopf As DataTable = dsSource.Tables("KOPF")


        If pAction = 1 Then 'only for empty items
            Dim lRowsCimKopf As IEnumerable(Of DataRow) = (From r In lDtKopf Where r.Field(Of Integer?)("DATA_CNT") Is Nothing OrElse r.Field(Of Integer?)("DATA_CNT").Value = 0).ToList

            For lIdx As Integer = 0 To lRowsCimKopf.Count - 1
                ' Prefixing "0" turns a null ID into 0 and leaves other values as they are; for
                ' example, 25 gives "025" and so 25.
                Dim lDT As DataTable = DataZuorden(CInt("0" & lRowsCimKopf(lIdx)("ID").ToString))
                For lIdx_det = 0 To lDT.Rows.Count - 1
                    AddDetailData(lRowsCimKopf(lIdx)("ID"), lDT.Rows(lIdx_det))

                Next
                lDT = Nothing
            Next
        Else  'for all data

            ' AcceptChanges after Clear leaves DETAIL with no pending changes before it is
            ' rebuilt.
            dsSource.Tables("DETAIL").Clear()
            dsSource.Tables("DETAIL").AcceptChanges()


            For lIdx As Integer = 0 To lDtKopf.Rows.Count - 1
                Dim lDT As DataTable = DataZuorden(CInt("0" & lDtKopf.Rows(lIdx).Item("ID").ToString))
                For lIdx_det = 0 To lDT.Rows.Count - 1
                    AddDetailData(lDtKopf.Rows(lIdx).Item("ID"), lDT.Rows(lIdx_det))

                Next
                lDT = Nothing
            Next
        End If

        ' AddDetailData does not rebind, so the grid is refreshed once after all rows are added.
        ActualizeGridDatasource()

    End Sub


    Private Sub bbiAswahlData_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAswahlData.ItemClick
        ShowGridHelp()
    End Sub

    ''' <summary>
    ''' Returns False without opening the help when no data row is focused; otherwise it returns
    ''' whether the user confirmed the help form. It also serves as the click handler of the ID_DATA
    ''' button editor.
    ''' </summary>
    Private Function ShowGridHelp() As Boolean
        ' A negative handle means no row or a group row is focused.
        If gvCIM.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis, "", "")
            Return False
        End If

        If gvCIM.GetDataRow(gvCIM.FocusedRowHandle) Is Nothing Then
            Return False
        End If

        Dim lIdRef As Integer = CInt("0" & gvCIM.GetDataRow(gvCIM.FocusedRowHandle).Item("ID").ToString)

        ' The help gets a copy filtered against DETAIL, so entries already assigned to any head
        ' are not offered again.
        Dim lDtSrce As DataTable = GetHelpDataSource()


        ''Create Helpform 
        Dim _oHelp As New F_GridHelp
        _oHelp.AddCustomButtonClickFunction(AddressOf OpenHabForm)
        Dim lOk As Boolean = _oHelp.Run(lDtSrce, "CIM_ABGLEICH")

        If lOk Then
            'Die selectierte IDs zum Detailgrid geben 
            Dim lLst As List(Of String) = Split(_oHelp.SelectedIds, ",").ToList

            ' Each matched ID is dropped from the list, and the loop ends once the list is empty.
            ' The inner loop runs backwards so a removal does not skip the next entry. For
            ' example, selecting "3,9" adds the rows with ID 3 and 9 to the focused head and stops
            ' after the second match.
            For lIdxRow As Integer = 0 To lDtSrce.Rows.Count - 1
                If lLst.Count = 0 Then
                    Exit For
                End If

                For lIdxId = lLst.Count - 1 To 0 Step -1
                    If CInt(lDtSrce(lIdxRow).Item("ID").ToString) = CInt(lLst.Item(lIdxId)) Then
                        AddDetailData(lIdRef, lDtSrce(lIdxRow))
                        'sTAMM Liste bereinigen.....
                        lLst.Remove(lLst.Item(lIdxId))
                    End If

                Next
            Next

            ''Refresh Datasource
            ActualizeGridDatasource()

        End If

        ' Disposed on both paths, after SelectedIds has been read.
        _oHelp.Dispose()

        Return lOk

    End Function


    ''' <summary>
    ''' Needs _dataSourceHelp filled by Fill_HelpDatasource. It works on a copy, so removals never
    ''' touch the cached help list.
    ''' </summary>
    Private Function GetHelpDataSource() As DataTable
        Dim lDtHelp As DataTable = New DataTable
        lDtHelp = _dataSourceHelp.Clone

        lDtHelp = _dataSourceHelp.Copy()


        'Alle daten hinterfilteren , die sich schon im DETAIL befinden.............
        Dim lDetail As DataTable = dsSource.Tables("DETAIL")


        'Leeres detail
        If lDetail.Rows.Count = 0 Then
            Return lDtHelp
        End If

        ' Runs backwards so that removing a row does not shift rows still to be checked. Rows are
        ' matched against ID_DATA of every DETAIL row, whatever its CIM head.
        For lIdx As Integer = lDtHelp.Rows.Count - 1 To 0 Step -1
            Dim lIdCim As Integer = CInt(lDtHelp.Rows(lIdx).Item("ID").ToString)

            Dim lId_s As IEnumerable(Of DataRow) = (From d In lDetail.AsEnumerable Select d Where (d.Field(Of Integer)("ID_DATA")).ToString = lIdCim.ToString)

            'Alle Datas aussladen, den schon im Detail befinden
            If lId_s.Any Then
                lDtHelp.Rows.Remove(lDtHelp.Rows(lIdx))
            End If

        Next


        Return lDtHelp

    End Function

    ''' <summary>
    ''' Removes at most one DETAIL row for the pair, scanning from the end so the last match goes.
    ''' Both values are compared as numbers via CDbl of their text.
    ''' </summary>
    Private Sub RemoveDetailData(ID_CimKopf As Integer, ID_Data As Integer)
        Dim lDet As DataTable = dsSource.Tables("DETAIL")

        For lRowIdx As Integer = lDet.Rows.Count - 1 To 0 Step -1

            If CDbl(lDet.Rows(lRowIdx).Item("ID_CIM_KOPF").ToString) = ID_CimKopf And CDbl(lDet.Rows(lRowIdx).Item("ID_DATA").ToString) = ID_Data Then
                lDet.Rows.Remove(lDet.Rows(lRowIdx))
                Exit For
            End If
        Next
        lDet = Nothing


        ' AcceptChanges commits the table, so neither this removal nor any other pending change in
        ' DETAIL is tracked as a change any more.
        dsSource.Tables("DETAIL").AcceptChanges()

        ActualizeGridDatasource()

    End Sub

    ''' <summary>
    ''' Maps a help-list-shaped row into DETAIL: ID becomes ID_DATA, KOPF_NAME becomes
    ''' HAB_KOPF_NAME, DATUM_HAB becomes HAB_KOPF_DATUM, ANZAHL becomes HDS_ANZAHL, SUM_KUBATUR
    ''' becomes HDS_KUBATUR and T_ME_KURZ becomes HDS_ME. The row is committed at once, and callers
    ''' rebind the grid.
    ''' </summary>
    Private Sub AddDetailData(pIdCimKopf As Integer, pDrSource As DataRow)
        Dim lDetail As DataTable = dsSource.Tables("DETAIL")


        Dim lNewRow As DataRow = dsSource.Tables("DETAIL").NewRow()

        lNewRow.Item("ID_CIM_KOPF") = pIdCimKopf
        lNewRow.Item("ID_DATA") = pDrSource.Item("ID")
        lNewRow.Item("DATA_NAME") = pDrSource.Item("DATA_NAME")
        lNewRow.Item("ID_HAB_KOPF") = pDrSource.Item("ID_HAB_KOPF")
        lNewRow.Item("HAB_KOPF_NAME") = pDrSource.Item("KOPF_NAME")
        lNewRow.Item("HAB_KOPF_DATUM") = pDrSource.Item("DATUM_HAB")
        lNewRow.Item("HDS_ANZAHL") = pDrSource.Item("ANZAHL")
        lNewRow.Item("HDS_KUBATUR") = pDrSource.Item("SUM_KUBATUR")
        lNewRow.Item("HDS_ME") = pDrSource.Item("T_ME_KURZ")

        dsSource.Tables("DETAIL").Rows.Add(lNewRow)

        dsSource.Tables("DETAIL").AcceptChanges()
    End Sub

#End Region


End Class
