' Defines the query module over GEO_TYP_OBJECT_TABLE, whose TABLE_NAME_PHYSICAL and field rows
' C_Gen_GeoFreiObject reads to build its columns. CreateGenerator registers the table's own
' columns. It also registers, through a single join carried by column 10, the columns of the
' related GEO_TYP_OBJECT_FIELD rows. The default column list and GetMainFromWhere then work from
' those ids and the fixed base table.
Imports JaldeRio.GenDataPreview

Public Class C_Gen_GeoFreiObjectTyp
    Inherits GenModule

    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Int32, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' Ids 2 to 5 are the logical and physical table names, ACL.LANG and USERS.KURZ from
        ' CreateGenerator.
        Return New List(Of Integer) From {2, 3, 4, 5}
    End Function
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Int32) As (String, String)
        ' The FROM part comes from GetFromSQL for the fixed GEO_TYP_OBJECT_TABLE base, and the ACL
        ' filter comes from C_SqlDataSource.
        Dim lFrom As String = GetFromSQL(0, BaseTable)
        Dim lWhere As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        Return (lFrom, lWhere)
    End Function

    ' Factory: liest Logik + Texte aus DB
    Public Shared Function CreateGenerator() As C_Gen_GeoFreiObjectTyp

        'Hier auswahl
        Dim lBuilder = New ModuleBuilder("OBJEKTTYPEN", "GEO_TYP_OBJECT_TABLE")

        ' One caption group, shared by every captioned column below.
        Dim lColText As StringsColumn = StringsColumn.Group("5260")

        'DB spalten 
        lBuilder.AddColumn(1, "GEO_TYP_OBJECT_TABLE.ID").WithCaption("ID").WithFormat("0x").WithCaptionGroup(lColText).Build()

        lBuilder.AddColumn(2, "GEO_TYP_OBJECT_TABLE.TABLE_NAME_LOGIC").WithLocStringIds("965").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(3, "GEO_TYP_OBJECT_TABLE.TABLE_NAME_PHYSICAL").WithLocStringIds("966").WithCaptionGroup(lColText).Build()

        lBuilder.AddColumn(4, "ACL.LANG").WithLocStringIds("90").WithCaptionGroup(lColText).WithJoin("LEFT JOIN ACL ON ACL.ID = GEO_TYP_OBJECT_TABLE.ID_ACL").Build()
        lBuilder.AddColumn(5, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(lColText).WithJoin("LEFT JOIN USERS ON USERS.ID = GEO_TYP_OBJECT_TABLE.ID_USERS").Build()
        ' The USERS_AND alias joins USERS a second time, on ID_USERS_ANDERUNG, apart from the
        ' USERS join of column 5.
        lBuilder.AddColumn(6, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(lColText).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = GEO_TYP_OBJECT_TABLE.ID_USERS_ANDERUNG").Build()

        lBuilder.AddColumn(7, "GEO_TYP_OBJECT_TABLE.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(8, "GEO_TYP_OBJECT_TABLE.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(lColText).Build()

        lBuilder.AddColumn(9, "GEO_TYP_OBJECT_TABLE.BEMERKUNG").WithLocStringIds("967").WithCaptionGroup(lColText).Build()

        ' Column 10 carries the LEFT JOIN to GEO_TYP_OBJECT_FIELD. A type with three field rows
        ' then yields three rows, and a type with none still yields one row with NULL field
        ' columns.
        lBuilder.AddColumn(10, "GEO_TYP_OBJECT_FIELD.FIELD_NAME_LOGIC").WithLocStringIds("968").WithJoin("LEFT JOIN GEO_TYP_OBJECT_FIELD ON GEO_TYP_OBJECT_FIELD.ID_GEO_TYP_OBJECT_TABLE = GEO_TYP_OBJECT_TABLE.ID").WithCaptionGroup(lColText).Build()
        ' Columns 11 to 19 add no join of their own and read GEO_TYP_OBJECT_FIELD through the join
        ' of column 10, hence DependsOn(10) on each.
        lBuilder.AddColumn(11, "GEO_TYP_OBJECT_FIELD.FIELD_NAME_PHYSICAL").WithLocStringIds("969").DependsOn(10).WithCaptionGroup(lColText).Build()

        lBuilder.AddColumn(12, "GEO_TYP_OBJECT_FIELD.DATA_TYPE").WithLocStringIds("970").DependsOn(10).WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(13, "GEO_TYP_OBJECT_FIELD.PFLICHT").WithLocStringIds("971").DependsOn(10).WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(14, "GEO_TYP_OBJECT_FIELD.LDNR").WithLocStringIds("972").DependsOn(10).WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(15, "GEO_TYP_OBJECT_FIELD.IST_SYSTEM").WithLocStringIds("973").DependsOn(10).WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(16, "GEO_TYP_OBJECT_FIELD.BEMERKUNG").WithLocStringIds("974").DependsOn(10).WithCaptionGroup(lColText).Build()

        lBuilder.AddColumn(17, "GEO_TYP_OBJECT_FIELD.IST_FK").WithLocStringIds("982").DependsOn(10).WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(18, "GEO_TYP_OBJECT_FIELD.FK_TYP_T_GEO_TYP_RELTABLE").WithLocStringIds("983").DependsOn(10).WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(19, "GEO_TYP_OBJECT_FIELD.FK_NAME_T_GEO_TYP_RELTABLE").WithLocStringIds("984").DependsOn(10).WithCaptionGroup(lColText).Build()

        ' This is the type-level LDNR, unlike column 14, the field LDNR that C_Gen_GeoFreiObject
        ' uses to order field columns.
        lBuilder.AddColumn(20, "GEO_TYP_OBJECT_TABLE.LDNR").WithLocStringIds("2749").WithCaptionGroup(lColText).Build()

        ' BuildAs passes module type, base table and column dictionary to the private constructor.
        Return lBuilder.BuildAs(Function(name, table, cols) New C_Gen_GeoFreiObjectTyp(name, table, cols))

    End Function
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As PreviewConfig

        ' No preview is offered for this module; callers receive Nothing.
        Return Nothing
    End Function

End Class
