' Builds the SQL for a generator list grid and can bind its result to a DevExpress grid; it also
' fills column-choice controls and resolves column captions. LoadListView first collects the
' wanted columns into arrSel, either from GEO_TYP_OBJECT_FIELD metadata for FREIOBJEKTE node tags
' or from the ModuleConfig columns that match the chosen and preview IDs. It then assembles
' SELECT, FROM, GROUP BY and ORDER BY through GetColumn, GetFrom, InsertToStr and InsertToStr2,
' and stores the statement in _GVstrSQL. When asked, it loads the data and sets up the grid
' columns by their position in arrSel. ComboTypFill turns the column array from ComboTypArr into a
' ModuleConfig or list items, and GetColumnCaption reads captions back from those ComboBox items.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports CalbeTra
Imports LanreTo
Imports DorlaVex
Imports WfpLocCore
Imports LanviVo
Imports JalviVia
Imports DevExpress.XtraGrid.Columns

Namespace WfpNGgen
Partial Public Class C_GenOld

    ''' <summary>
    ''' pStrFrom and pStrWhere are ByVal, so the joins added below change only local copies. The
    ''' results are _GVstrSQL and, when pRefreshDataSource is True, the grid's data source and
    ''' column setup.
    ''' </summary>
    Public Shared Sub LoadListView(ByVal pGrouping As Boolean, ByVal pArrListOfId As ArrayList, ByVal pArrListOfPreviewRowID As ArrayList, ByVal pNodeTag As String, ByVal pStrFrom As String, ByVal pStrWhere As String, ByRef pGcLvByRef As GridControl, ByRef pCbMainByRef As ModuleConfig, ByVal pSelFieldID As Integer, ByVal pRefreshDataSource As Boolean, ByVal pIstIZ As Boolean)

        ' Cleared before the early return, so an unknown node type leaves _GVstrSQL empty rather
        ' than holding the previous query.
        _GVstrSQL = ""
        If TypGen(pNodeTag) = "" Then Return

        Dim IntI, IntJ As Integer
        Dim strSQL As String = ""
        Dim strSelect, strGroup, strSelectGr, strOrder As String
        Dim arrSel As New ArrayList
        strSelect = "" : strGroup = "" : strSelectGr = "" : strOrder = ""

        ' The shared column lists are reset on every call, just as ComboTypFill resets them.
        _alHABART = New List(Of GeneratorColumn)()
        _alHabZert = New List(Of GeneratorColumn)()
        _alHAB = New List(Of GeneratorColumn)()
        _alRech = New List(Of GeneratorColumn)()
        _alHabVertrag = New List(Of GeneratorColumn)()
        _alLieferschein = New List(Of GeneratorColumn)()

        ' IDs become strings so they can be compared with ColumnID.ToString and combined with
        ' Union and Except.
        Dim arrListOfId As List(Of String) = pArrListOfId.Cast(Of Object).[Select](Function(x) x.ToString()).ToList()
        Dim arrListOfPrevId As List(Of String) = pArrListOfPreviewRowID.Cast(Of Object).[Select](Function(x) x.ToString()).ToList()

        Dim objGvList As GridView
        Dim objDtSource As DataTable
        If TypGen(pNodeTag) = "FREIOBJEKTE" Then
            ' The physical table name starts at character 13 of the node tag, and single quotes
            ' are doubled inside the literal. Fields with a null LDNR sort as 10000, after the
            ' numbered ones, with ID breaking ties.
            strSQL = "SELECT GEO_TYP_OBJECT_FIELD.FIELD_NAME_LOGIC,GEO_TYP_OBJECT_FIELD.FIELD_NAME_PHYSICAL,GEO_TYP_OBJECT_FIELD.DATA_TYPE,GEO_TYP_OBJECT_FIELD.FK_NAME_T_GEO_TYP_RELTABLE FROM GEO_TYP_OBJECT_TABLE INNER JOIN GEO_TYP_OBJECT_FIELD ON GEO_TYP_OBJECT_FIELD.ID_GEO_TYP_OBJECT_TABLE = GEO_TYP_OBJECT_TABLE.ID WHERE GEO_TYP_OBJECT_TABLE.TABLE_NAME_PHYSICAL = '" & Replace(Mid(pNodeTag, 13), "'", "''") & "' AND GEO_TYP_OBJECT_FIELD.IST_SYSTEM = 0 ORDER BY ISNULL(GEO_TYP_OBJECT_FIELD.LDNR,10000),GEO_TYP_OBJECT_FIELD.ID"

            Dim objDt As DataTable = C_Data.Table(strSQL)
            If objDt.Rows.Count > 0 Then
                pStrFrom = Mid(pNodeTag, 13)
                ' Mid(..., 6) drops the first five characters of the ACL_ORG result before it is
                ' used as the WHERE text.
                pStrWhere = Mid(C_Selection.ACL_ORG(pStrFrom, C_SharedData.ID_ACL), 6)
                For IntI = 0 To objDt.Rows.Count - 1
                    Dim strCol As String = Mid(pNodeTag, 13) & "." & objDt.Rows(IntI).Item("FIELD_NAME_PHYSICAL").ToString
                    Dim strWhereText As String = ""
                    ' Legacy text columns are cast to nvarchar(MAX), because SQL Server cannot
                    ' group or compare the text type.
                    If objDt.Rows(IntI).Item("DATA_TYPE").ToString.ToUpper = "text".ToUpper Then
                        strCol = "CAST(" & strCol & " AS nvarchar(MAX))"
                    End If
                    ' Lookup fields join T_GEO_TYP_RELTABLE under an alias numbered per field, so
                    ' field 2 uses T_GEO2 and several lookups never clash; the LANG text is
                    ' selected instead of the key.
                    If Not IsDBNull(objDt.Rows(IntI).Item("FK_NAME_T_GEO_TYP_RELTABLE")) Then
                        pStrFrom = pStrFrom & " LEFT JOIN T_GEO_TYP_RELTABLE T_GEO" & IntI & " ON T_GEO" & IntI & ".ID = " & strCol
                        strCol = "T_GEO" & IntI & ".LANG"
                    End If
                    ' Each arrSel entry is {column id, caption, where text}; here the id is the
                    ' 1-based field position.
                    arrSel.Add(New Object() {IntI + 1, objDt.Rows(IntI).Item("FIELD_NAME_LOGIC").ToString, strWhereText})
                    strSelect = InsertToStr(strSelect, strCol)
                    strSelectGr = InsertToStr2(strSelectGr, strCol)
                Next
                ' ID is added last with id Count+1, so with 4 fields it gets 5.
                arrSel.Add(New Object() {objDt.Rows.Count + 1, "ID", ""})
                strSelect = InsertToStr(strSelect, Mid(pNodeTag, 13) & ".ID")
                strSelectGr = InsertToStr2(strSelectGr, Mid(pNodeTag, 13) & ".ID")
            End If
            objDt = Nothing
        Else

            ' Outside IZ mode, the config column captioned "ID" goes into arrSel first, and only
            ' the first such column is taken.
            If pIstIZ = False Then
                For IntJ = 0 To pCbMainByRef.Columns.Count - 1
                    If pCbMainByRef.Columns.Item(IntJ).Caption = "ID" Then
                        Dim strWhereText As String = ""
                        GetColumn(TypGen(pNodeTag), pCbMainByRef.Columns.Item(IntJ).ColumnID, False, False, strWhereText)
                        arrSel.Add(New Object() {pCbMainByRef.Columns.Item(IntJ).ColumnID, pCbMainByRef.Columns.Item(IntJ).Caption, strWhereText})
                        Exit For
                    End If
                Next
            End If

            ' Union drops duplicates and keeps the chosen IDs first, then preview-only ones. An ID
            ' that matches no config column adds nothing.
            Dim arrListOfIdAndPrevId As List(Of String) = arrListOfId.Union(arrListOfPrevId).ToList()

            For IntI = 0 To arrListOfIdAndPrevId.Count - 1
                For IntJ = 0 To pCbMainByRef.Columns.Count - 1
                    If arrListOfIdAndPrevId(IntI).ToString = pCbMainByRef.Columns.Item(IntJ).ColumnID.ToString Then
                        Dim strWhereText As String = ""
                        GetColumn(TypGen(pNodeTag), pCbMainByRef.Columns.Item(IntJ).ColumnID, False, False, strWhereText)
                        arrSel.Add(New Object() {pCbMainByRef.Columns.Item(IntJ).ColumnID, pCbMainByRef.Columns.Item(IntJ).Caption, strWhereText})
                        Exit For
                    End If
                Next
            Next

            For IntI = 0 To arrSel.Count - 1

                ' The plain and grouping forms of a column are fetched separately. When they
                ' differ, both get the alias AGR plus the index (entry 3 gets AGR3), so the result
                ' column has one name in either mode.
                Dim strCalculatedWhere As String = GetColumn(TypGen(pNodeTag), arrSel.Item(IntI)(0), False, False)
                Dim strCalculatedCol As String = GetColumn(TypGen(pNodeTag), arrSel.Item(IntI)(0), True, False)
                If strCalculatedWhere <> strCalculatedCol Then
                    ' In ZEIT, column 1 is the time record key, so it is aliased as ID and the
                    ' plain form keeps its own name.
                    If TypGen(pNodeTag) = "ZEIT" And arrSel.Item(IntI)(0) = 1 Then ' für Zeit Hauptformular, wo ZEAT.ID wegen NR (ID+VON) IST_SYSTEM = 0
                        strCalculatedWhere = strCalculatedWhere
                        strCalculatedCol = strCalculatedCol & " AS ID"
                    Else
                        strCalculatedWhere = strCalculatedWhere & " AS AGR" & IntI
                        strCalculatedCol = strCalculatedCol & " AS AGR" & IntI
                    End If
                End If

                ' An empty GetColumn result becomes a visible placeholder literal instead of being
                ' skipped. This keeps one SELECT column per arrSel entry, which the index-based
                ' grid setup below relies on.
                strSQL = GetColumn(TypGen(pNodeTag), arrSel.Item(IntI)(0), pGrouping, False)
                If strSQL = "" Then
                    strSQL = String.Format("'!!!{0} = {1}!!!'", TypGen(pNodeTag), arrSel.Item(IntI)(0))
                Else
                    strSQL = IIf(pGrouping = True, strCalculatedCol, strCalculatedWhere)
                End If
                strSelect = InsertToStr(strSelect, strSQL)
                ' Each column may add joins to the FROM clause through GetFrom.
                pStrFrom = GetFrom(TypGen(pNodeTag), arrSel.Item(IntI)(0), pStrFrom)
                strSelectGr = InsertToStr2(strSelectGr, GetColumn(TypGen(pNodeTag), arrSel.Item(IntI)(0), pGrouping, True))
            Next
        End If

        If strSelect <> "" Then

            ' IZ_SEL_ID comes after all arrSel columns, so their indexes are unchanged. When
            ' grouping, it holds a value only when exactly one non-null value exists in the group;
            ' otherwise it is NULL.
            If pSelFieldID <> 0 Then
                Dim strColumn As String = GetColumn(TypGen(pNodeTag), pSelFieldID, False, False)
                pStrFrom = GetFrom(TypGen(pNodeTag), pSelFieldID, pStrFrom)
                If pGrouping Then
                    strSelect &= ",(CASE WHEN COUNT(" & strColumn & ")=1 THEN MIN(" & strColumn & ") ELSE NULL END) AS IZ_SEL_ID"
                Else
                    strSelect &= "," & strColumn & " AS IZ_SEL_ID"
                End If
            End If

            Dim strZeitStr As String
            ' The TBL family gets neither GROUP BY nor ORDER BY. All other types are ordered by
            ' the group list even when not grouping.
            Select Case TypGen(pNodeTag)
                Case "TBL", "SP_TBL", "TBL_KLR", "TBL_ELD", "TBL_FOERDER", "TBL_FBW", "TBL_OBRINO"
                    strSelectGr = ""
                    strZeitStr = ""
                Case Else
                    strZeitStr = strSelectGr
            End Select

            ' For example, an empty pStrWhere with pGrouping False gives "SELECT … FROM … ORDER BY
            ' …" with no WHERE or GROUP BY.
            strSQL = "SELECT " & strSelect & " FROM " & pStrFrom & "" &
                                              IIf(pStrWhere = "", "", " WHERE " & pStrWhere & "") &
                                              IIf(pGrouping = False Or strSelectGr = "", "", " GROUP BY " & strSelectGr & "") &
                                              IIf(strZeitStr = "", "", " ORDER BY " & strZeitStr & "")
            _GVstrSQL = strSQL

            If pRefreshDataSource = True Then

                objGvList = CType(pGcLvByRef.MainView, GridView)
                objDtSource = C_Data.Table(strSQL)
                pGcLvByRef.DataSource = objDtSource
                objGvList.OptionsCustomization.AllowQuickHideColumns = False
                ' Preview-only IDs, present in the preview list but not chosen, are loaded for the
                ' preview text but hidden as columns.
                Dim arrColNoVisible As List(Of String) = arrListOfPrevId.Except(arrListOfId).ToList()

                With objGvList
                    For IntI = 0 To arrSel.Count - 1
                        Dim strColumnID As String = CStr(arrSel.Item(IntI)(0))
                        ' Grid columns are addressed by index, which assumes the query's column
                        ' order matches arrSel. The tag has the form col{index}_{id}, for example
                        ' col2_58.
                        .Columns.Item(IntI).Tag = "col" & IntI & "_" & strColumnID
                        .Columns.Item(IntI).OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
                        .Columns.Item(IntI).OptionsColumn.AllowMove = True
                        .Columns.Item(IntI).Caption = arrSel.Item(IntI)(1)
                        ' This checks the whole node tag, not TypGen. Column 58 of AUFTRAGE shows
                        ' as a percentage progress bar; every other column is formatted from its
                        ' where text.
                        If pNodeTag = "AUFTRAGE" AndAlso CDbl(strColumnID) = 58 Then
                            Dim objCol1 As Columns.GridColumn = .Columns.Item(IntI)
                            Dim objRepItemProgressBar As New RepositoryItemProgressBar()
                            objRepItemProgressBar.ShowTitle = True
                            objRepItemProgressBar.PercentView = True
                            objRepItemProgressBar.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
                            objCol1.ColumnEdit = objRepItemProgressBar
                        Else
                            Dim objCol1 As Columns.GridColumn = .Columns.Item(IntI)
                            C_GridDX.gvColumnFormat(objCol1, arrSel.Item(IntI)(2))
                        End If

                        ' In IZ mode nothing is hidden here.
                        If pIstIZ Then Continue For

                        Select Case .Columns.Item(IntI).FieldName
                            ' Key and GREY helper columns stay hidden and cannot be moved.
                            Case "ID", "GREY"
                                .Columns.Item(IntI).Visible = False
                                .Columns.Item(IntI).OptionsColumn.AllowMove = False

                            Case Else
                                If arrColNoVisible.Select(Function(c) c).Where(Function(c) c = strColumnID).Any Then
                                    .Columns.Item(IntI).Visible = False
                                    .Columns.Item(IntI).OptionsColumn.AllowMove = False
                                End If

                        End Select

                    Next
                End With
                ' The preview row is shown only when preview IDs were passed.
                objGvList.OptionsView.ShowPreview = arrListOfPrevId.Count > 0
                objGvList.OptionsView.AutoCalcPreviewLineCount = True

                If pSelFieldID <> 0 Then
                    ' The helper selection column is found by its alias, not by index.
                    objGvList.Columns.Item("IZ_SEL_ID").Visible = False
                End If
                If TypGen(pNodeTag) = "FREIOBJEKTE" Then
                    objGvList.BestFitColumns()
                End If
            End If
        End If
    End Sub

    Private Shared Sub Demo_ShowSQL(ByVal strSQL As String, ByVal isOrig As Boolean)
    End Sub

    Public Shared Sub ComboTypFill(ByVal pNodeTag As String, ByRef pObjByRef As Object, Optional ByVal pLanguage As String = "")

        _alHABART = New List(Of GeneratorColumn)()
        _alHabZert = New List(Of GeneratorColumn)()
        _alHAB = New List(Of GeneratorColumn)()
        _alRech = New List(Of GeneratorColumn)()
        _alHabVertrag = New List(Of GeneratorColumn)()
        _alLieferschein = New List(Of GeneratorColumn)()


        Dim arrColumns(,) As String
        ' The array has rows 0–3 for id, caption, group and group suffix, with one seeded empty
        ' column. The loops below read every column that ComboTypArr leaves along the second
        ' dimension.
        ReDim arrColumns(3, 0)
        arrColumns(0, 0) = 0
        arrColumns(1, 0) = ""
        arrColumns(2, 0) = ""
        arrColumns(3, 0) = ""

        ComboTypArr(arrColumns, pNodeTag, pLanguage)

        Dim i As Integer

        ' A new ModuleConfig replaces the caller's object through the ByRef parameter, so any
        ' existing columns are discarded rather than merged.
        If TypeOf pObjByRef Is ModuleConfig Then
            Dim con As New ModuleConfig With {.ModuleTag = pNodeTag}
            For i = 0 To UBound(arrColumns, 2)
                con.AddColumn(New ModuleConfigColumn(arrColumns(0, i), arrColumns(1, i)) With {.Group = arrColumns(2, i), .GroupSuffix = arrColumns(3, i)})
            Next
            pObjByRef = con
        Else
            ' Dispatch uses the exact runtime type name, so a subclass with another name matches
            ' no case and is left unchanged.
            Select Case pObjByRef.GetType().Name()
                Case "ListView"
                    With CType(pObjByRef, ListView)
                        .Items.Clear()
                        For i = 0 To UBound(arrColumns, 2)
                            Dim ItmX As New ListViewItem
                            ItmX.Text = arrColumns(1, i)
                            ItmX.Tag = arrColumns(0, i)
                            .Items.Add(ItmX)
                        Next
                    End With
                Case "ComboBox"
                    With CType(pObjByRef, ComboBox)
                        .Items.Clear()
                        For i = 0 To UBound(arrColumns, 2)
                            ' ComboBox items also carry the group and suffix, which
                            ' GetColumnCaption reads back. ComboBoxEdit items get only the caption
                            ' and id.
                            .Items.Add(New MyList(arrColumns(1, i), arrColumns(0, i), arrColumns(2, i), arrColumns(3, i)))
                        Next
                    End With
                Case "ComboBoxEdit"
                    With CType(pObjByRef, DevExpress.XtraEditors.ComboBoxEdit).Properties
                        .Items.Clear()
                        For i = 0 To UBound(arrColumns, 2)
                            .Items.Add(New MyList(arrColumns(1, i), arrColumns(0, i)))
                        Next
                    End With

            End Select
        End If

    End Sub

    Public Shared Function GetColumnCaption(ByVal pIdColumn As Integer, ByVal pComboBox As ComboBox) As String
        Dim blCaptionGroup As Boolean = C_AppSettings.GetAppSettings(Of Boolean)("VERM_DRUCK_CAPTION_GROUP")
        ' Cast(Of MyList) throws if any item in the ComboBox is not a MyList.
        Dim itemsSearch As List(Of MyList) = pComboBox.Items.Cast(Of MyList)().ToList()
        Dim freiCol As MyList
        If itemsSearch.Count > 0 Then
            freiCol = itemsSearch.[Select](Function(col) col).Where(Function(col) col.ID = pIdColumn).FirstOrDefault
            If freiCol IsNot Nothing Then
                Dim strColName As String = freiCol.Name
                Dim strColParent As String = Trim(freiCol.TagParent)
                ' With group captions enabled or no parent, the full name is returned. Otherwise
                ' every occurrence of the parent text is removed: "Adresse Ort" with parent
                ' "Adresse" gives "Ort".
                If blCaptionGroup Or strColParent = "" Then
                    Return strColName
                Else
                    Return Trim(strColName.Replace(strColParent, ""))
                End If
            End If
        End If
        ' An unknown id yields a readable fallback, for example "Caption ColID [42]".
        Return String.Format("Caption ColID [{0}]", pIdColumn)
    End Function

    Public Shared Function GetColumnCaption(ByVal pIdColumn As Integer, ByVal pNodeTag As String, Optional ByVal pLanguage As String = "") As String
        ' A throwaway ComboBox is filled so that items carry their group parent. The column list
        ' is rebuilt on every call.
        Dim cb As New ComboBox

        ComboTypFill(pNodeTag, cb, pLanguage)

        Return GetColumnCaption(pIdColumn, cb)

    End Function

End Class
End Namespace
