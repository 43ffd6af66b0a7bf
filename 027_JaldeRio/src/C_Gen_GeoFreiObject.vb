' Builds a module for one free-object table whose columns are not fixed but read at run time from
' that table's GEO_TYP_OBJECT_FIELD rows. The table name is the part of the node tag from
' character 13 on. CreateGenerator uses it to define the columns. GetMainFromWhere writes it into
' BaseTable before building FROM and WHERE, so an instance works on the table of the tag it was
' last queried with.
Imports JaldeRio.GenDataPreview
Imports JaldeRio.DALLgen

Public Class C_Gen_GeoFreiObject
    Inherits GenModule

    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Int32, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' No default columns, because the column ids depend on the field rows loaded for the
        ' table.
        Return New List(Of Integer)

    End Function
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Int32) As (String, String)
        ' Mid is 1-based, so the first 12 characters are skipped; a tag of 12 characters or fewer
        ' gives an empty table name.
        BaseTable = Mid(pNodeTag, 13) 'nach Typ_ 
        Dim lFrom As String = GetFromSQL(0, BaseTable)
        Dim lWhere As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        Return (lFrom, lWhere)

    End Function

    ' Factory: liest Logik + Texte aus DB
    Public Shared Function CreateGenerator(nodeTag As String) As C_Gen_GeoFreiObject
        ' The base table starts empty; GetMainFromWhere fills it from the node tag.
        Dim lBuilder = New ModuleBuilder("FREIOBJEKTE", "")


    ' Fix Spalten
        ' The group node FREIOBJEKTE names no type's table: no columns.
        If Mid(nodeTag, 13) <> "" Then
            Dim lColText As StringsColumn = StringsColumn.Group("5260")


            Dim lTableName As String = Mid(nodeTag, 13)
            Dim lFeldListe As List(Of (ColNr As Int32, PhysicName As String, LogicName As String)) = LoadFreiObjectTable(lTableName)

            ' Column 1 is the ID of the free-object table itself; the other column numbers are the
            ' IDs of its field definitions.
            lBuilder.AddColumn(1, $"{lTableName}.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(lColText).Build()

            For Each lRow In lFeldListe
                lBuilder.AddColumn(lRow.ColNr, lRow.PhysicName).WithCaption(lRow.LogicName).Build()
            Next
        End If
        Return lBuilder.BuildAs(Function(name, table, c) New C_Gen_GeoFreiObject(name, table, c))

    End Function

    Private Shared Function LoadFreiObjectTable(pTableName As String) As List(Of (ColNr As Int32, PhysicName As String, LogicName As String))
        Dim lSQL As String
        Dim lOut As New List(Of (ColNr As Int32, PhysicName As String, LogicName As String))
        Dim lDt As DataTable

        lSQL = $"SELECT GEO_TYP_OBJECT_FIELD.ID, GEO_TYP_OBJECT_FIELD.FIELD_NAME_LOGIC,GEO_TYP_OBJECT_FIELD.FIELD_NAME_PHYSICAL,GEO_TYP_OBJECT_FIELD.DATA_TYPE,GEO_TYP_OBJECT_FIELD.FK_NAME_T_GEO_TYP_RELTABLE " &
               $"FROM GEO_TYP_OBJECT_TABLE " &
               $"INNER JOIN GEO_TYP_OBJECT_FIELD ON GEO_TYP_OBJECT_FIELD.ID_GEO_TYP_OBJECT_TABLE = GEO_TYP_OBJECT_TABLE.ID " &
               $"WHERE GEO_TYP_OBJECT_TABLE.TABLE_NAME_PHYSICAL = '{Replace(pTableName, "'", "''")}' AND GEO_TYP_OBJECT_FIELD.IST_SYSTEM = 0 " &
               $"ORDER BY ISNULL(GEO_TYP_OBJECT_FIELD.LDNR,10000),GEO_TYP_OBJECT_FIELD.ID"

        lDt = C_Data.Table(lSQL)
        For liR As Int32 = 0 To lDt.Rows.Count - 1
            ' ToString turns a DBNull name into an empty string rather than failing.
            lOut.Add((CInt(lDt.Rows(liR)("ID")), lDt.Rows(liR)("FIELD_NAME_PHYSICAL").ToString, lDt.Rows(liR)("FIELD_NAME_LOGIC").ToString))
        Next
        lDt = Nothing
        Return lOut

    End Function
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As PreviewConfig

        ' No preview is offered; callers receive Nothing.
        Return Nothing
    End Function

End Class
