''' <summary>
''' Defines a grid module over the T_KLR_PROJEKT table. CreateGenerator registers eight columns
''' under one caption group and passes the collected module type, base table and columns through
''' BuildAs to the private constructor, so instances come only from CreateGenerator.
''' GetDefaultColumnIds supplies the initial column ids, and GetMainFromWhere pairs the FROM text
''' with an ACL filter from C_SqlDataSource for the given pId_ACL. The node tag is ignored
''' throughout, and GetPreviewConfig returns Nothing, so this module offers no preview layout.
''' </summary>
Public Class C_Gen_KLRProject
    Inherits GenModule

    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {2, 5,
        4, 8}
    End Function

    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim lSql = GetFromSQL(0, BaseTable)
        Dim lSqlACL = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        Return (lSql, lSqlACL)
    End Function

    Public Shared Function CreateGenerator() As C_Gen_KLRProject
        Const TID_AP_CAPTION_GROUP = "5260"
        Dim lBuilder = New ModuleBuilder("T_KLR_PROJEKT", "T_KLR_PROJEKT")
        Dim cg = StringsColumn.Group(TID_AP_CAPTION_GROUP)

        lBuilder.AddColumn(1, "T_KLR_PROJEKT.ID").
            WithCaption("ID").WithFormat("0x").WithCaptionGroup(cg).Build()
        lBuilder.AddColumn(2, "T_KLR_PROJEKT.NUMMER").
            WithLocStringIds({"73"}).WithCaptionGroup(cg).Build()
        lBuilder.AddColumn(3, "T_KLR_PROJEKT.KURZ").
            WithLocStringIds({"263"}).WithCaptionGroup(cg).Build()
        lBuilder.AddColumn(4, "ACL.LANG").
            WithLocStringIds({"91"}).WithCaptionGroup(cg).
            WithJoin("LEFT JOIN ACL ON ACL.ID = T_KLR_PROJEKT.ID_ACL").Build()
        lBuilder.AddColumn(5, "T_KLR_PROJEKT.LANG").
            WithLocStringIds({"264"}).WithCaptionGroup(cg).Build()
        lBuilder.AddColumn(6, "T_KLR_PROJEKT.LDNR").
            WithLocStringIds({"265"}).WithCaptionGroup(cg).Build()
        lBuilder.AddColumn(7, "T_KLR_PROJEKT.STANDART").
            WithLocStringIds({"71"}).WithCaptionGroup(cg).Build()
        lBuilder.AddColumn(8, "T_KLR_PROJEKT.UNZULASSIG").
            WithLocStringIds({"165"}).WithCaptionGroup(cg).Build()

        Return lBuilder.BuildAs(Function(name, table, cols) New C_Gen_KLRProject(name, table, cols))
    End Function

    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Return Nothing
    End Function
End Class
