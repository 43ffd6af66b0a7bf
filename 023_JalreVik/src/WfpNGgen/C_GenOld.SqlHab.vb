' Builds SQL text and the column lists behind a generated HAB query. SQLHAB chains optional
' temp-table steps for a caller filter and a full-text term into one script that ends with a
' SELECT on HAB_KOPF, then drops those temp tables. IsStr and the two InsertToStr helpers build
' comparison and comma-list fragments. Addlv fills a four-row string array with one column per
' list entry. GetGenID, GetSQLHabVermarktung and LoadAlHabart resolve and build generated columns
' from configuration and lookup tables.
Imports CalbeTra
Imports LanreTo
Imports JaldeRio
Imports LanviVo
Imports WfpLocCore
Imports DorlaVex

Namespace WfpNGgen
Partial Public Class C_GenOld

	Public Shared Function SQLHAB(ByVal pStrSelect As String, ByVal pStrFrom As String, ByVal pStrWhere As String, ByVal pFullText As String) As String
		' Without full-text support the term is cleared, so only the plain WHERE path below is
		' built.
		If C_SharedData.isFullTextInstalled = False Then pFullText = ""
		' Single quotes are doubled to keep the term inside the literal, and double quotes become
		' spaces to keep it inside the phrase. The trailing * makes it a
		' prefix search, so "Eiche" matches "Eiche*".
		pFullText = Replace(Replace(pFullText, "'", "''"), """", " ")

		Dim ITEM_Sql As String
		Dim PreSql As String = ""
		If pStrWhere <> "" Then
			' Matching IDs are stored in #TT_ID first, so pStrWhere must only name tables
			' reachable through pStrFrom, which defaults to HAB_KOPF.
			PreSql = "SELECT HAB_KOPF.ID INTO #TT_ID FROM " & IIf(pStrFrom = "", "HAB_KOPF", pStrFrom) & " WHERE " & pStrWhere
		End If

		If pFullText <> "" Then
			' Each of the three statements searches one table family into its own temp table of
			' HAB_KOPF IDs, narrowed to #TT_ID when a caller filter was given.
			PreSql = (PreSql &
				IIf(PreSql = "", "", vbCrLf) &
				"SELECT HAB_KOPF.ID INTO #TT_ID_HAB_KOPF FROM HAB_KOPF WHERE " &
				IIf(pStrWhere = "", "", "HAB_KOPF.ID IN (SELECT #TT_ID.ID FROM #TT_ID) AND ") &
				"CONTAINS(HAB_KOPF.*,'""" & pFullText & "*""') " & vbCrLf &
				"SELECT HAB_LOS_KOPF.ID_HAB_KOPF INTO #TT_ID_HAB_LOS_KOPF FROM HAB_LOS_KOPF WHERE " &
				IIf(pStrWhere = "", "", "HAB_LOS_KOPF.ID_HAB_KOPF IN (SELECT #TT_ID.ID FROM #TT_ID) AND ") &
				"CONTAINS(HAB_LOS_KOPF.*,'""" & pFullText & "*""') " & vbCrLf &
				"SELECT HAB.ID_HAB_KOPF INTO #TT_ID_HAB FROM HAB LEFT JOIN HAB_ZUSATZ ON HAB_ZUSATZ.ID_HAB = HAB.ID WHERE " &
				IIf(pStrWhere = "", "", "HAB.ID_HAB_KOPF IN (SELECT #TT_ID.ID FROM #TT_ID) AND ") &
				"CONTAINS(HAB.*,'""" & pFullText & "*""') OR " &
				"CONTAINS(HAB_ZUSATZ.*,'""" & pFullText & "*""')")
		End If

		ITEM_Sql = (PreSql &
			IIf(PreSql = "", "", vbCrLf) &
			"SELECT " & IIf(pStrSelect = "", "HAB_KOPF.ID", pStrSelect) & vbCrLf &
			" FROM " & IIf(pStrFrom = "", "HAB_KOPF", pStrFrom))

		' With no filter and no term there is no WHERE clause. A filter alone keeps #TT_ID rows.
		' Any term keeps heads found in at least one of the three full-text tables, also limited
		' to #TT_ID when a filter exists.
		If Not (pStrWhere = "" And pFullText = "") Then
			If pStrWhere <> "" And pFullText = "" Then
				ITEM_Sql = ITEM_Sql & vbCrLf &
					" WHERE HAB_KOPF.ID IN (SELECT #TT_ID.ID FROM #TT_ID)"
			Else
				ITEM_Sql = ITEM_Sql & vbCrLf &
					" WHERE " &
					IIf(pStrWhere = "", "", "HAB_KOPF.ID IN (SELECT ID FROM #TT_ID) AND ") &
					" (HAB_KOPF.ID IN (SELECT #TT_ID_HAB_KOPF.ID FROM #TT_ID_HAB_KOPF)" &
					" OR HAB_KOPF.ID IN (SELECT #TT_ID_HAB_LOS_KOPF.ID_HAB_KOPF FROM #TT_ID_HAB_LOS_KOPF)" &
					" OR HAB_KOPF.ID IN (SELECT #TT_ID_HAB.ID_HAB_KOPF FROM #TT_ID_HAB))"
			End If
		End If

		' Drops follow the same conditions as the SELECT INTO steps above. For example, a filter
		' with no term yields the #TT_ID insert, the final SELECT and only DROP TABLE #TT_ID.
		ITEM_Sql = ITEM_Sql &
			IIf(pStrWhere = "", "", vbCrLf & "DROP TABLE #TT_ID") &
			IIf(pFullText = "", "", vbCrLf & "DROP TABLE #TT_ID_HAB_KOPF") &
			IIf(pFullText = "", "", vbCrLf & "DROP TABLE #TT_ID_HAB_LOS_KOPF") &
			IIf(pFullText = "", "", vbCrLf & "DROP TABLE #TT_ID_HAB")

		SQLHAB = ITEM_Sql
	End Function

	''' <summary>
	''' Returns "col IS NULL" for DBNull. An empty format gives a Unicode literal with quotes
	''' doubled, so O'Neil becomes N'O''Neil'. Format dd.MM.yyyy gives a date-only comparison. Any
	''' other format is treated as numeric, with a decimal comma turned into a point: "3,5" gives
	''' "col = 3.5".
	''' </summary>
	Public Shared Function IsStr(ByVal pColumn As String, ByVal pGetFormat As String, ByVal pValueObject As Object) As String
		IsStr = ""
		If IsDBNull(pValueObject) Then
			IsStr = pColumn & " IS NULL"
		Else

			Select Case pGetFormat
				Case ""
					IsStr = pColumn & String.Format(" = N'{0}'", Replace(CStr(pValueObject), "'", "''"))

				Case "dd.MM.yyyy"
					If pValueObject.GetType.Name = "String" Then
						IsStr = "CAST(" & pColumn & " AS date) = " & c_format.TransDate_toSQL(pValueObject)
					Else
						' Non-string values are first rendered as dd.MM.yyyy text, so
						' TransDate_toSQL always receives text in that pattern.
						IsStr = "CAST(" & pColumn & " AS date) = " & c_format.TransDate_toSQL(Format(pValueObject, "dd.MM.yyyy"))
					End If

				Case Else
					IsStr = pColumn & " = " & Replace(CStr(pValueObject), ",", ".")
			End Select

		End If
	End Function

	Public Shared Function InsertToStr(ByVal pStr As String, ByVal pvalue As String) As String
		' An empty value leaves pStr unchanged, and the separator appears only between two
		' non-empty parts, so "a" and "b" give "a, b".
		InsertToStr = pStr &
			IIf(pvalue = "", "",
				IIf(pStr = "", "", ", ") & pvalue)
	End Function

	''' <summary>
	''' Adds pValue to a comma list only if it is not already present, and ignores brackets and
	''' surrounding spaces, so "[a]" matches "a". Commas inside parentheses do not split, so "a,
	''' f(b,c)" plus "d" gives "a,f(b,c),d".
	''' </summary>
	Public Shared Function InsertToStr2(ByVal pStr As String, ByVal pValue As String) As String
		pValue = Trim(pValue)
		pStr = Trim(pStr)
		pValue = Replace(pValue, "[", "")
		pValue = Replace(pValue, "]", "")
		pStr = Replace(pStr, "[", "")
		pStr = Replace(pStr, "]", "")
		If Left(pStr, 5) = "FROM " Then
			MsgBox("ERROR in Sub InsertToStr2")
		End If
		Dim pos As Integer
		Dim arrStr() As String

		If pStr = "" Then
			arrStr = Split("", ",")
		Else
			ReDim arrStr(0)
			Dim Klammer As Integer = 0
			For i As Integer = 1 To Len(pStr)
				' The character is appended before it is checked, so a top-level comma is trimmed
				' off the current item again before a new slot opens.
				arrStr(UBound(arrStr)) = arrStr(UBound(arrStr)) & Mid(pStr, i, 1)

				Select Case Mid(pStr, i, 1)
					Case "("
						Klammer += 1
					Case ")"
						Klammer -= 1
					Case ","
						If Klammer = 0 Then
							arrStr(UBound(arrStr)) = Left(arrStr(UBound(arrStr)), Len(arrStr(UBound(arrStr))) - 1)
							ReDim Preserve arrStr(UBound(arrStr) + 1)
						End If
				End Select

			Next
		End If
		pos = -1
		For i As Integer = 0 To UBound(arrStr)
			arrStr(i) = Trim(arrStr(i))
		Next i

		'Splite pStr in ein Array, prüfe ob p_value im Array enthalten ist
		If pValue <> "" Then
			For i As Integer = 0 To UBound(arrStr)
				If arrStr(i) = pValue Then
					pos = i
					Exit For
				End If
			Next

			' The value goes at the end only when no exact match was found, so existing order is
			' kept.
			If pos = -1 Then

				pos = UBound(arrStr) + 1
				ReDim Preserve arrStr(pos)
				arrStr(pos) = pValue
			End If
		End If
		''splitted den ergenbisSTR wieder zusammen
		InsertToStr2 = ""
		' Items are rejoined with a bare comma, and empty items such as those from an empty pStr
		' are skipped.
		For i As Integer = 0 To UBound(arrStr)
			If arrStr(i) <> "" Then
				InsertToStr2 = InsertToStr2 &
					IIf(InsertToStr2 = "", "", ",") &
					arrStr(i)
			End If
		Next
	End Function

	''' <summary>
	''' Rows 0 to 3 hold ID, text, group and trimmed suffix, with one column per entry. The first
	''' column is filled in place while its ID compares equal to 0. Otherwise only the last
	''' dimension grows, so the array must already have four rows.
	''' </summary>
	Friend Shared Sub AddlvInternal(ByRef arrCombo(,) As String, ByVal ID As String, ByVal txt As String, ByVal Group As String, ByVal GroupSufix As String)
		If arrCombo(0, 0) <> 0 Then
			ReDim Preserve arrCombo(3, UBound(arrCombo, 2) + 1)
		End If
		arrCombo(0, UBound(arrCombo, 2)) = ID
		arrCombo(1, UBound(arrCombo, 2)) = txt
		arrCombo(2, UBound(arrCombo, 2)) = Group
		arrCombo(3, UBound(arrCombo, 2)) = Trim(GroupSufix)
	End Sub

	Protected Shared Sub Addlv(ByRef arrCombo(,) As String, ByVal ID As String, ByVal columnString As StringsColumn)
		Addlv(arrCombo, ID, New StringsColumn() {columnString}, New StringsColumn("Basis$"))
	End Sub
	Protected Shared Sub Addlv(ByRef arrCombo(,) As String, ByVal ID As String, ByVal columnString As StringsColumn, ByVal GroupString As StringsColumn, Optional AddFixGroupSuffix As Boolean = False)
		Addlv(arrCombo, ID, New StringsColumn() {columnString}, GroupString, AddFixGroupSuffix)
	End Sub

	''' <summary>
	''' Captions are joined with spaces. The group's LVCaption is appended when forced or when any
	''' column is universal, so captions A and B with suffix S give "A B S".
	''' </summary>
	Friend Shared Sub Addlv(ByRef arrCombo(,) As String, ByVal ID As String, ByVal arrColumnString() As StringsColumn, ByVal GroupString As StringsColumn, Optional AddFixGroupSuffix As Boolean = False)
		Dim txt As String = ""
		Dim IsUniversal As Boolean = False
		For i As Integer = 0 To arrColumnString.Length - 1
			txt = txt & If(txt = "", "", " ") & arrColumnString(i).Caption
			If IsUniversal = False Then
				IsUniversal = arrColumnString(i).IsUniversal
			End If
		Next
		If AddFixGroupSuffix Then
			txt = Trim(txt) & If(Trim(GroupString.LVCaption) <> "", " " & Trim(GroupString.LVCaption), "")
		Else
			If IsUniversal Then
				txt = Trim(txt) & If(Trim(GroupString.LVCaption) <> "", " " & Trim(GroupString.LVCaption), "")
			End If
		End If
		AddlvInternal(arrCombo, ID, txt, GroupString.Caption, GroupString.LVCaption)
	End Sub

	''' <summary>
	''' An exact match on the generated column text wins over an earlier partial match. Only then is
	''' a column whose text contains field accepted. Returns 0 when neither pass matches.
	''' </summary>
	Public Shared Function GetGenID(ByVal cmbMain As ModuleConfig, ByVal node As String, ByVal field As String) As Integer
		GetGenID = 0

		For i As Integer = 0 To cmbMain.Columns.Count - 1
			If GetColumn(node, cmbMain.Columns.Item(i).ColumnID, False, False, "") = field Then
				GetGenID = cmbMain.Columns.Item(i).ColumnID
				Exit Function
			End If
		Next i

		For i As Integer = 0 To cmbMain.Columns.Count - 1
			If GetColumn(node, cmbMain.Columns.Item(i).ColumnID, False, False, "").Contains(field) Then
				GetGenID = cmbMain.Columns.Item(i).ColumnID
				Exit For
			End If
		Next i
	End Function

	Public Shared Function GetGenID(ByVal node As String, ByVal field As String) As Integer
		Dim rtnId As Integer = 0

		Dim cmbMain As New ModuleConfig With {.ModuleTag = node}

		' The column list is loaded into the new config before the lookup, since the overload
		' above only searches its Columns.
		ComboTypFill("node", cmbMain, "")

		rtnId = GetGenID(cmbMain, node, field)
		Return rtnId
	End Function

	Public Shared Function GetSQLHabVermarktung() As ArrayList
		Dim rtnSQL As ArrayList

		Dim arrT_KAT_ADRESS As New List(Of String)

		Dim tbl As DataTable = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.ID, T_KAT_ADRESS.TYP FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_RECHNUNG = 1 and  T_KAT_ADRESS.IST_HDS_GRID_ANZEIGEN= 1 AND T_KAT_ADRESS.UNZULASSIG =0")
		For r As Integer = 0 To tbl.Rows.Count - 1
			arrT_KAT_ADRESS.Add(tbl.Rows(r).Item("TYP").ToString)
		Next
		tbl = Nothing

		' With no qualifying address types, an empty list is returned before AlHAB is loaded.
		If arrT_KAT_ADRESS.Count = 0 Then
			Return New ArrayList
		End If


		If AlHAB.Count = 0 Then
			LoadAlHab()
		End If

		rtnSQL = New ArrayList

		For r As Integer = 0 To AlHAB.Count - 1
			If arrT_KAT_ADRESS.Contains(AlHAB(r).Tag) Then
				' Each entry is an object array in fixed order: ID, column expression, format,
				' join table, caption, add table and tag.
				rtnSQL.Add(New Object() {AlHAB.Item(r).ColId, GetColumn("HAB", AlHAB.Item(r).ColId, False, False), AlHAB.Item(r).ColFormat, AlHAB.Item(r).SqlJoinTable, AlHAB.Item(r).ColCaption, AlHAB.Item(r).SqlAddTable, AlHAB.Item(r).Tag})
			End If
		Next

		Return rtnSQL

	End Function

	Protected Shared Sub LoadAlHabart()
		Dim cCol = C_Loc.LoadColString(0, "2106", "")

		Dim tbl As DataTable = DorlaVex.C_Data.Table("SELECT ID,LANG FROM T_HABART")
		For i As Integer = 0 To tbl.Rows.Count - 1
			' One column per HAB type. The ID is alHABART_ColumnID plus the type ID, so a base of
			' 1000 and type 3 give 1003. The CASE yields KUBATUR only for that type, so the SUM
			' aggregate totals volume per type.
			AlHABART.Add(New GeneratorColumn((alHABART_ColumnID + tbl.Rows(i).Item("ID")), "(CASE WHEN HAB.ID_T_HABART= " & tbl.Rows(i).Item("ID") & " THEN HAB.KUBATUR ELSE NULL END)", "0.000", "", cCol.Item("2106") & "-" & tbl.Rows(i).Item("LANG"), "") With {.ColAgregateTyp = "SUM"})
		Next
		tbl = Nothing
	End Sub

End Class
End Namespace
