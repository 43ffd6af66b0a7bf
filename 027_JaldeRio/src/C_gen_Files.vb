' Lists the files of a module-specific import directory as rows for the generic column grid.
' GetMainFromWhere picks the directory and the accepted extensions from the node tag. It then
' turns each matching file into a literal SELECT, chains these with UNION ALL and wraps them as
' the derived table FILES, which is what the column expressions in CreateGenerator read. Most
' directories come from the current user's USERS row through GetUserImpPath.
Imports CalbeTra
Imports JaldeRio.DALLgen

Public Class C_Gen_Files
    Inherits GenModule

    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' Leaves out the ID column 1, which holds the full file path.
        Return New List(Of Integer) From {2, 3, 4, 5}
    End Function

    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (FromSQL As String, WhereSQL As String)
        ' Dummy empty row, so the SELECT does not crash, if no files exist.
        Dim path = ""
        Dim allowedExts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        ' The method returns this single row, with ID -1 and NULL fields, when the node tag is
        ' unknown, the directory is missing or no file matches, so the FILES columns still exist.
        Dim fromSql As String = " SELECT -1 AS ID, NULL AS NAME, NULL AS ERW, NULL AS GROSSE, NULL AS DATUM  "
        ' Select relevant directories and files according to current module.
        Select Case pNodeTag
            ' For an unknown node tag allowedExts stays empty, so no file can match and the
            ' fallback row is used.
            Case "STEHIMPAPR" ' Stehtimpapier al ERP Datei
                path = GetUserImpPath("PFAD_STEH")
                allowedExts.UnionWith({"WFP", "ERP"})
            Case "IMPELDAT"   ' XML/Eldat Datei
                path = GetUserImpPath("PFAD_ELDAT")
                allowedExts.UnionWith({"XML", "ELDAT"})
            Case "IMPORTFHP"  ' Import JALVEVIA
                path = GetUserImpPath("PFAD_JALVEVIA")
                allowedExts.Add("XML")
            Case "IMPORTNGDATEI"
                path = GetUserImpPath("PFAD_MOBILNG")
                allowedExts.Add("XML")
            Case "IMPORTWFP" ' PHPTrattungsnachweis
                path = GetUserImpPath("PFAD_WFP")
                allowedExts.Add("WFP")
            Case "IMPORTVERTRAG" ' Import Vertrag
                path = GetUserImpPath("PFAD_VERTRAG")
                allowedExts.Add("XML")
            ' Unlike the other cases, this path comes from the options rather than from the user's
            ' USERS row.
            Case "IMPORTCIM"  ' Import Decorte-CIM
                path = C_ObneZoGenDLL.OptionenGetText("PFAD_CIM_IMP")
                allowedExts.Add("XML")
        End Select
        path = c_format.PathEnviroVariables(path, True)
        If path <> "" AndAlso IO.Directory.Exists(path) Then
            Dim fileRows As New List(Of String)
            ' GetFiles without a pattern returns only the files directly in this directory, not
            ' those in subdirectories; filtering by extension happens below.
            Dim files() As String = IO.Directory.GetFiles(path)
            For Each f In files
                ' Strips the dot and upper-cases the extension: a.Xml gives XML. A file without an
                ' extension gives an empty string and is skipped.
                Dim ext = IO.Path.GetExtension(f).TrimStart("."c).ToUpper
                If allowedExts.Contains(ext) Then
                    Dim fi = New IO.FileInfo(f)
                    Dim name = IO.Path.GetFileNameWithoutExtension(f)
                    ' Gives the size in KB. The division yields a Double and CLng rounds it to a
                    ' whole number, e.g. 1536 bytes gives 1.5 and then 2.
                    Dim grosse = CLng(fi.Length / 1024)
                    Dim datum = fi.LastWriteTime.ToString("dd.MM.yyyy HH:mm")
                    ' Single quotes are doubled so a name such as a'b stays a valid SQL string
                    ' literal. The full path becomes the row ID.
                    fileRows.Add($"SELECT '{f.Replace("'", "''")}' AS ID, " &
                                 $"'{name.Replace("'", "''")}' AS NAME, " &
                                 $"'{ext}' AS ERW, " &
                                 $"{grosse.ToString.Replace(",", ".")} AS GROSSE, " &
                                 $"{c_format.TransDateTime_toSQL(datum)} AS DATUM")
                End If
            Next
            If fileRows.Count > 0 Then
                ' Replaces the fallback row entirely with the per-file rows.
                fromSql = String.Join(" UNION ALL ", fileRows)
            End If
        End If
        ' Wraps the rows as the derived table FILES that every column expression refers to; no
        ' WHERE part is returned.
        fromSql = " (" & fromSql & ") FILES"
        Return (fromSql, "")
    End Function

    Private Shared Function GetUserImpPath(ByVal columnName As String) As String
        ' Reads the column named by columnName from the current user's row and returns the first
        ' cell as text.
        Return C_Data.Table($"SELECT {columnName} FROM USERS WHERE ID = {C_ObneZoGenDLL.ID_USER}").Rows(0).Item(0).ToString
    End Function

    Public Shared Function CreateGenerator() As C_Gen_Files
        ' The base table is empty because the rows come from the derived table built in
        ' GetMainFromWhere.
        Dim myGenB As New ModuleBuilder("FILE", "")

        Dim filesGroup = StringsColumn.Group("5260")
        myGenB.AddColumn(1, "FILES.ID").WithCaption("ID").WithFormat("0x").WithCaptionGroup(filesGroup).Build()
        myGenB.AddColumn(2, "FILES.NAME").WithLocStringIds("1378").WithCaptionGroup(filesGroup).Build()
        myGenB.AddColumn(3, "FILES.ERW").WithLocStringIds("1379").WithCaptionGroup(filesGroup).Build()
        myGenB.AddColumn(4, "FILES.GROSSE").WithFormat("0.0").WithLocStringIds("1380").WithCaptionGroup(filesGroup).Build()
        myGenB.AddColumn(5, "FILES.DATUM").WithFormat("dd.MM.yyyy HH:mm").WithLocStringIds("1381").WithCaptionGroup(filesGroup).Build()

        Return myGenB.BuildAs(Function(name, table, cols) New C_Gen_Files(name, table, cols))
    End Function

    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        'Ist noch nicht implementiert.
        Return Nothing
    End Function
End Class
