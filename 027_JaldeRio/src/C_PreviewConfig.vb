' Builds preview configurations for a node tag and loads the data behind each preview section.
' getDataPreviewConfig prefers a stored user or global configuration from the database and
' otherwise falls back to the generator module's default, with localized titles.
' getDataPreviewSection takes one section from that configuration, gets its SQL from
' getDataPreviewSectionSQL, runs it, sets column captions and drops rows with no content. The
' generator module is looked up from the node tag on each call, so callers pass the same tag to
' all three methods.
Imports JaldeRio.GenDataPreview
Imports JaldeRio.DALLgen
Imports CalbeTra.CommExtensions
Public Class C_PreviewConfig

	''' <summary>
	''' wird in der Vorschau im Programm definiert
	''' </summary>
	''' <param name="pNodeTag"></param>
	''' <returns></returns>
	Public Shared Function getDataPreviewConfig(pNodeTag As String) As PreviewConfig

		Dim rValue As New PreviewConfig With {
			.ModuleType = pNodeTag,
			.Sections = New List(Of PreviewSection)
		}

		Dim paramGeneratorType As String = ""

		Try
			' A NotImplementedException here means the tag has no generator type, and the caller
			' gets Nothing instead of an error.
			paramGeneratorType = C_Gen_Typ.getGeneratorType(pNodeTag)
		Catch ex As NotImplementedException
			Return Nothing
		End Try

		Dim gm As GenModule = GenModuleRegistry.GetModule(paramGeneratorType, Nothing)
		If gm Is Nothing Then Return Nothing


		'abweichende Konfiguration laden
		Dim rows As DataTable = C_Data.Table(" SELECT E.ID   FROM EINST_HTML_PREVIEW E  inner join EINST_HTML_PREVIEW_SECTION ES on ES.ID_EINST_HTML_PREVIEW =E.ID " &
$" WHERE UNZULASSIG =0 AND NODE_TAG = {ToSQL(pNodeTag)}" &
$" AND ( E.IST_GLOBAL =1 OR  E.ID_USERS = {C_ObneZoGenDLL.ID_USER} )" &
" ORDER BY CASE WHEN E.IST_GLOBAL =1 THEN 2 ELSE 1 END ASC")


		' The join keeps only stored previews that have at least one section. Ordering puts the
		' user's own entry (1) before a global one (2), so Rows(0) below is the user's when both
		' exist.
		If rows.Rows.Count = 0 Then
			'standard Konfiguration laden
			Dim lConfig = gm.GetPreviewConfig(pNodeTag)
			If lConfig Is Nothing Then Return Nothing

			'localize titles
			For i As Integer = 0 To lConfig.Sections.Count - 1
				If lConfig.Sections(i).TitleLocId > 0 Then
					' The localizer result is indexed by the loc id as a string, so id 12 reads
					' the entry keyed "12".
					lConfig.Sections(i).Title = C_GenLocalizer.LoadColString("1", lConfig.Sections(i).TitleLocId, "")(lConfig.Sections(i).TitleLocId.ToString)
				End If
			Next
			Return lConfig

		End If


		' This reuses the rows variable, but the preview ID from the first query is read into the
		' WHERE clause before the reassignment.
		rows = C_Data.Table(" SELECT E.TYPE, ISNULL( STRINGS.STRING_FIX_DE,E.NAME) AS CAPTION   , E.COLUMN_IDS,E.SQL_COMMAND  , E.ID_STRINGS  from  EINST_HTML_PREVIEW_SECTION E " &
 " left join STRINGS on STRINGS.ID = E.ID_STRINGS " &
$" WHERE E.ID_EINST_HTML_PREVIEW = {rows.Rows(0)("ID").ToString} ORDER BY E.LDNR ")



		For Each row As DataRow In rows.Rows
			Dim lType = getSectionType(row("TYPE").ToString)
			' A TYPE value that does not parse as a PreviewSectionType skips that section and
			' keeps the rest.
			If lType Is Nothing Then Continue For


			Dim lSection As New PreviewSection() With {
				.SectionType = lType,
				.ColumnIds = New List(Of Integer),
				.Title = row("CAPTION").ToString,
				.TitleLocId = CInt("0" & row("ID_STRINGS").ToString),
				.RawSqlQuery = row("SQL_COMMAND").ToString
			}

			If row("COLUMN_IDS").ToString <> "" Then
				' Non-numeric entries are dropped, so "3, x,7" gives ColumnIds 3 and 7.
				Dim lcolumnIDsexp = Split(row("COLUMN_IDS").ToString, ",", -1)
				For i As Integer = 0 To lcolumnIDsexp.Count - 1
					Dim lcolumnID As Integer
					If Integer.TryParse(lcolumnIDsexp(i).Trim, lcolumnID) Then
						lSection.ColumnIds.Add(lcolumnID)
					End If
				Next
			End If

			rValue.Sections.Add(lSection)
		Next

		Return rValue


	End Function


	''' <summary>
	''' gibt die Daten der Sektion für die Vorschau zurück
	''' </summary>
	''' <param name="pIdItem"></param>
	''' <param name="pNodeTag"></param>
	''' <param name="pSectionConfig"></param>
	''' <returns></returns>
	Public Shared Function getDataPreviewSection(pIdItem As Integer, pNodeTag As String, pSectionConfig As PreviewSection) As DataTable

		Dim sectionSQL = getDataPreviewSectionSQL(pIdItem, pNodeTag, pSectionConfig)

		If String.IsNullOrEmpty(sectionSQL) Then
			Return New DataTable
		Else

			'abfrage ausführen
			Dim dtTable = C_Data.Table(sectionSQL)



			' Only generated SQL names its columns "COL_<id>". For example, "COL_17" takes the
			' caption of module column 17.
			If pSectionConfig.SectionType <> PreviewSectionType.CustomSQL Then
				'überschriften setzen

				Dim gm As GenModule = GenModuleRegistry.GetModule(C_Gen_Typ.getGeneratorType(pNodeTag), Nothing)
				For Each col As DataColumn In dtTable.Columns
					If col.ColumnName.StartsWith("COL_") Then
						Dim lColName = col.ColumnName.Replace("COL_", "")
						Dim lOrigColumn = gm.GetColumn(Convert.ToInt32(lColName))
						If lOrigColumn IsNot Nothing Then
							col.Caption = lOrigColumn.Caption
						End If
					End If
				Next
			End If


			'leere Sections entfernen
			Dim removecolls As New List(Of DataRow)
			' Despite its name, isEmpty becomes True once any column other than ID and
			' SECTION_TYPE holds a non-null, non-empty string or a True flag. Rows without such a
			' value are removed.
			For Each row As DataRow In dtTable.Rows
				Dim isEmpty As Boolean = False
				For Each col As DataColumn In dtTable.Columns
					If col.ColumnName = "ID" Then Continue For
					If col.ColumnName = "SECTION_TYPE" Then Continue For

					Dim value = row.Item(col)
					If IsDBNull(value) Then Continue For
					If TypeOf value Is Boolean AndAlso Not CBool(value) Then Continue For
					If TypeOf value Is String AndAlso CStr(value) = "" Then Continue For
					isEmpty = True
					Exit For
				Next
				If Not isEmpty Then removecolls.Add(row)
			Next
			' Rows are removed after the loop because changing Rows while enumerating it would
			' throw.
			For Each col In removecolls
				dtTable.Rows.Remove(col)
			Next

			Return dtTable
		End If


	End Function

	Public Shared Function getDataPreviewSectionSQL(pIdItem As Integer, pNodeTag As String, pSectionConfig As PreviewSection) As String
		If pSectionConfig.SectionType = PreviewSectionType.CustomSQL Then
			If String.IsNullOrWhiteSpace(pSectionConfig.RawSqlQuery) Then Return ""
			' @ID_ACL and @ID_USERS are replaced before @ID because @ID is their prefix. Replacing
			' it first would turn "@ID_USERS" into "42_USERS".
			Return pSectionConfig.RawSqlQuery.Replace("@ID_ACL", CStr(C_ObneZoGenDLL.ID_ACL)).Replace("@ID_USERS", CStr(C_ObneZoGenDLL.ID_USER)).Replace("@ID", pIdItem.ToString)
		End If

		Dim gm As GenModule = GenModuleRegistry.GetModule(C_Gen_Typ.getGeneratorType(pNodeTag), Nothing)

		Dim BaseTable = gm.BaseTable
		' The item id always restricts the base table, and AddWhere, when set, is appended with
		' AND.
		Dim mainCond = $"{gm.BaseTable}.ID = {pIdItem}"
		If Not String.IsNullOrEmpty(pSectionConfig.AddWhere) Then mainCond &= " AND " & pSectionConfig.AddWhere

		Dim sqlgen As New SqlGenerator(
		 gm,
		 pSectionConfig.ColumnIds,
		 True,
		 BaseTable,
		 mainCond) With {.UseUniqueColumnNames = True}

		Dim sectionsql = sqlgen.GenerateSql()


		Return sectionsql

	End Function

	''' <summary>
	''' wandelt die Wert aus  PreviewSectionTypeStr in  PreviewSectionType
	''' </summary>
	''' <param name="pValue"></param >
	''' <returns></returns >
	Private Shared Function getSectionType(pValue As String) As Object
		Dim names = [Enum].GetNames(GetType(PreviewSectionType))
		' An empty value returns the enum's zero member rather than Nothing.
		Dim rValue As PreviewSectionType = 0

		If Not pValue = "" Then
			Try
				rValue = DirectCast([Enum].Parse(GetType(PreviewSectionType), pValue), PreviewSectionType)
			Catch
				Return Nothing
			End Try
		End If

		Return rValue
	End Function

End Class
