' Fills a DevExpress grid with the result of a generated SQL query and sets up its columns.
' LoadListView reads the requested display and preview column IDs and merges them. For the
' FREIOBJEKTE node it falls back to generator columns when nothing was requested. It then gets the
' SQL and the column order from GenerateSQL, binds the resulting table and labels, formats or
' hides each grid column by its generator column ID. It returns the SQL text, or an empty string
' when there is nothing to load.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports JalviVia
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo
Imports JaldeRio

Namespace WfpNGgen
Public Class C_GenNew
    Shared Function LoadListView(ByVal pGcLvByRef As DevExpress.XtraGrid.GridControl, ByVal pNodeTag As String,
                              ByVal pArrListOfColId As ArrayList, ByVal pArrListOfPreviewRowID As ArrayList, ByVal pGroupData As Boolean,
                              ByVal pStrFrom As String, ByVal pStrWhere As String, ByVal pIstIZ As Boolean, Optional ByVal pSelFieldIdIZ As Integer = 0) As String
        ' Entries that are Nothing, DBNull or not integer text are dropped, e.g. {"3", " 7 ", "x"}
        ' gives [3, 7].
        Dim idList As List(Of Integer) = pArrListOfColId.Cast(Of Object)().Select(Function(x) IsColumnID(x)).Where(Function(x) x.HasValue).Select(Function(x) x.Value).ToList()
        Dim idPrevList As List(Of Integer) = pArrListOfPreviewRowID.Cast(Of Object)().Select(Function(x) IsColumnID(x)).Where(Function(x) x.HasValue).Select(Function(x) x.Value).ToList()

        ' Union drops duplicates and keeps first-seen order, so an ID in both lists is queried
        ' once, e.g. [3, 7] and [7, 9] give [3, 7, 9].
        Dim lTotList As List(Of Integer) = idList.Union(idPrevList).ToList()

        Dim xmpGen As JaldeRio.GenModule = JalreVik.C_Gen.getGeneratorByNodeTag(pNodeTag)

        ' With nothing chosen, FREIOBJEKTE falls back to all visible generator columns except ID
        ' 0; any other node, and the free objects' group node (no type's table: no columns), loads nothing.
        If lTotList.Count = 0 AndAlso JaldeRio.C_Gen_Typ.getGeneratorType(pNodeTag) = "FREIOBJEKTE" Then
            For Each col As JaldeRio.GenColumn In xmpGen.GetVisibleColumns(pNodeTag).Where(Function(w) w.ID <> 0)
                lTotList.Add(col.ID)
            Next
        End If
        If lTotList.Count = 0 Then
            Return ""
        End If

        ' Besides the SQL text, the generator column ID of each output column comes back in select
        ' order, and the loop below relies on that order matching the grid's column positions.
        Dim sqlData As (sqlText As String, orderColIds As System.Collections.Generic.IReadOnlyList(Of Integer)) = WfpNGgen.C_GenNew.GenerateSQL(pNodeTag, lTotList, pGroupData, pStrFrom, pStrWhere, pIstIZ, pSelFieldIdIZ)

        ' An empty query means there is nothing to show, so the grid's data source is left as it
        ' was.
        If sqlData.sqlText = "" Then Return ""

        Dim strSQL As String = sqlData.sqlText
        Dim orderColIds As System.Collections.Generic.IReadOnlyList(Of Integer) = sqlData.orderColIds
        Dim dt As DataTable = C_Data.Table(strSQL)
        Dim gvLV As DevExpress.XtraGrid.Views.Grid.GridView = CType(pGcLvByRef.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        gvLV.OptionsCustomization.AllowQuickHideColumns = False

        ' The loop below reads the grid's columns after this binding, so it must come first.
        pGcLvByRef.DataSource = dt

        With gvLV

            Dim i As Integer
            For i = 0 To CInt(CType(gvLV, GridView).Columns.Count) - 1
                Dim iField As Integer

                ' Try read fieldNum
                If i <= orderColIds.Count - 1 Then
                    iField = orderColIds(i)
                Else : iField = -1
                End If

                ' The tag records position and generator ID, e.g. "col2_58" for the third column
                ' showing generator column 58.
                CType(gvLV, GridView).Columns(i).Tag = String.Format("col{0}_{1}", i, iField)
                CType(gvLV, GridView).Columns(i).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
                CType(gvLV, GridView).Columns(i).OptionsColumn.AllowMove = True


                If iField = -1 Then
                    CType(gvLV, GridView).Columns(i).Visible = False
                    CType(gvLV, GridView).Columns(i).OptionsColumn.AllowMove = False
                Else

                    ' Implement special Handling for Progressbars

                    Select Case pNodeTag
                        Case "AUFTRAGE"
                            ' For AUFTRAGE only, generator column 58 is drawn as a solid progress
                            ' bar with a percent title.
                            If iField = 58 Then
                                With CType(gvLV, GridView).Columns(i)
                                    Dim ri As New RepositoryItemProgressBar()
                                    ri.ShowTitle = True : ri.PercentView = True
                                    ri.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Solid
                                    .ColumnEdit = ri
                                End With
                            End If

                    End Select

                    ' Caption and display format come from the generator's column definition;
                    ' without one, the grid's own caption and format stay.
                    Dim oCol As JaldeRio.GenColumn = xmpGen.GetColumn(iField)
                    If Not oCol Is Nothing Then
                        CType(gvLV, GridView).Columns(i).Caption = oCol.Caption
                        Dim tmpCol As DevExpress.XtraGrid.Columns.GridColumn = CType(gvLV, GridView).Columns(i)
                        C_GridDX.gvColumnFormat(tmpCol, oCol.Format)
                    End If

                    Select Case CType(gvLV, GridView).Columns(i).FieldName
                        Case "GREY"
                            CType(gvLV, GridView).Columns(i).Visible = False
                            CType(gvLV, GridView).Columns(i).OptionsColumn.AllowMove = False
                        Case "ID"
                            ' The ID column stays visible only when ID 1 was among the requested
                            ' display IDs, even though GenerateSQL may force it into the query.
                            If Not idList.Contains(1) Then
                                CType(gvLV, GridView).Columns(i).Visible = False
                                CType(gvLV, GridView).Columns(i).OptionsColumn.AllowMove = False
                            End If
                        Case Else
                            ' A column whose ID is in the preview list is hidden as a grid column
                            ' even if it was also requested for display, since its value shows in
                            ' the preview row instead.
                            If idPrevList.Any(Function(x) x = iField) Then
                                CType(gvLV, GridView).Columns(i).Visible = False
                                CType(gvLV, GridView).Columns(i).OptionsColumn.AllowMove = False
                            End If
                    End Select

                End If

            Next

            ' The preview row is shown only when preview IDs were given, and its height follows
            ' its content.
            .OptionsView.ShowPreview = (idPrevList.Count > 0)
            .OptionsView.AutoCalcPreviewLineCount = True

        End With

        Return strSQL
    End Function

    ''' <summary>
    ''' Returns Nothing instead of throwing, e.g. " 12 " gives 12 and "abc" gives Nothing.
    ''' </summary>
    Private Shared Function IsColumnID(ByVal value As Object) As Integer?
        ' Check null or DBNull
        If value Is Nothing OrElse value Is DBNull.Value Then
            Return Nothing
        End If
        ' Try to parse the object as Integer
        Dim intValue As Integer
        If Integer.TryParse(value.ToString().Trim(), intValue) Then
            Return intValue
        Else
            Return Nothing
        End If
    End Function
    Private Shared Function GenerateSQL(pNodeTag As String, pSelectedColIds As List(Of Integer), pGroupData As Boolean, pStrFrom As String, pStrWhere As String, pIstIZ As Boolean, pSelFieldIdIZ As Integer) As (sqlText As String, orderColIds As System.Collections.Generic.IReadOnlyList(Of Integer))
        Dim xmpGen As JaldeRio.GenModule = JalreVik.C_Gen.getGeneratorByNodeTag(pNodeTag)

        ' The generator's main FROM and WHERE for this node and the current ACL are used only when
        ' both arguments are empty; if either is given, both are passed on as they are.
        If pStrFrom = "" AndAlso pStrWhere = "" Then
            Dim fromWhere = xmpGen.GetMainFromWhere(pNodeTag, C_SharedData.ID_ACL)
            pStrFrom = fromWhere.Item1
            pStrWhere = fromWhere.Item2
        End If


        Dim gen = New JaldeRio.SqlGenerator(xmpGen, pSelectedColIds, pGroupData, pStrFrom, pStrWhere) With {.UseUniqueColumnNames = False}

        ' Outside IZ mode the ID column is always added, which LoadListView then hides unless ID 1
        ' was requested.
        If Not pIstIZ Then
            gen.ForceAddColumnID = True
        End If

        gen.SelColumnIdIZ = pSelFieldIdIZ
        Dim sqlQuery As String = gen.GenerateSql()


        ' The order IDs are read after GenerateSql has run, so they describe the query just built.
        Return (sqlQuery, gen.SQLOrderColumnIds)
    End Function
End Class
End Namespace
