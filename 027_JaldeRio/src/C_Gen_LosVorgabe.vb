' Exposes the LOS_VORGABE table to the generic module framework. CreateGenerator registers each
' selectable column with its SQL expression, caption and any join, and passes the finished column
' dictionary to the private constructor through BuildAs. The instance then answers the framework
' using those same integer column ids: the default grid columns, the FROM and WHERE text, and the
' preview layout. Any id named in GetDefaultColumnIds or GetPreviewConfig must be one that
' CreateGenerator adds.
Imports JaldeRio.GenDataPreview

Public Class C_Gen_LosVorgabe
    Inherits GenModule


    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294,1295", "")
    

    ''' <summary>
    ''' Private, so CreateGenerator is the only way to get an instance; its factory lambda forwards
    ''' the module type, base table and column dictionary that the builder produced.
    ''' </summary>
    Private Sub New(pModuleType As String,
                    pBaseTable As String,
                    pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType,
                   pBaseTable,
                   pColumns)
    End Sub

    ''' <summary>
    ''' The node tag is ignored, so every node starts with the same twelve columns; the ID, the
    ''' audit columns 1 to 5 and the LANG lookups are among those left out.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {6, 7, 8, 9, 11, 13, 15, 16, 17, 18, 19, 21}
    End Function

    ''' <summary>
    ''' Pairs the base table's FROM text with the ACL filter for pId_ACL; the node tag plays no
    ''' part, so no further row filter is added.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String,
                                               pId_ACL As Integer) As (String, String)
        Dim sFrom = GetFromSQL(0, Me.BaseTable)
        Dim sWhereAcl = C_SqlDataSource.GetWhereACL(Me.BaseTable,
                                                    pId_ACL)
        GetMainFromWhere = (sFrom, sWhereAcl)
    End Function

    Public Shared Function CreateGenerator() As C_Gen_LosVorgabe


        Dim builder As New ModuleBuilder("LOSVO", "LOS_VORGABE")
        Dim strGrp As StringsColumn = StringsColumn.Group("2648")
        ' Read once per build and applied to both length columns 17 and 18, so the two always
        ' share one number format.
        Dim strLangeFormat As String = C_Gen_Comm.GetLangeFormat()
        builder.AddColumn(1, "LOS_VORGABE.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(strGrp).Build()
        ' USERS is joined twice, here and in column 3 under the alias USERS_AND, because the row
        ' holds two separate user references; the alias keeps the two joins apart.
        builder.AddColumn(2, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(strGrp).WithJoin("LEFT JOIN USERS ON USERS.ID = LOS_VORGABE.ID_USERS").Build()
        builder.AddColumn(3, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(strGrp).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = LOS_VORGABE.ID_USERS_ANDERUNG").Build()
        builder.AddColumn(4, "LOS_VORGABE.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(strGrp).Build()
        builder.AddColumn(5, "LOS_VORGABE.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(strGrp).Build()

        builder.AddColumn(6, "ACL.KURZ").WithLocStringIds("90").WithCaptionGroup(strGrp).WithJoin("LEFT JOIN ACL ON ACL.ID = LOS_VORGABE.ID_ACL_ORG").Build()
        builder.AddColumn(7, "LOS_VORGABE.ORDNUNG").WithLocStringIds("752").WithFormat("0").WithCaptionGroup(strGrp).Build()
        builder.AddColumn(8, "LOS_VORGABE.LOSNR").WithLocStringIds("542").WithCaptionGroup(strGrp).Build()

        builder.AddColumn(9, "T_HOLZSORTE.KURZ").WithLocStringIds("491").WithCaptionGroup(strGrp).WithJoin("LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = LOS_VORGABE.ID_T_HOLZSORTE").Build()
        ' Has no join of its own: T_HOLZSORTE is joined only by column 9, which this column names
        ' through DependsOn. Columns 12, 14 and 20 depend on 11, 13 and 19 in the same way.
        builder.AddColumn(10, "T_HOLZSORTE.LANG").WithLocStringIds("494").WithCaptionGroup(strGrp).DependsOn(9).Build()

        builder.AddColumn(11, "T_HOLZART.KURZ").WithLocStringIds("489").WithCaptionGroup(strGrp).WithJoin("LEFT JOIN T_HOLZART ON T_HOLZART.ID = LOS_VORGABE.ID_T_HOLZART").Build()
        builder.AddColumn(12, "T_HOLZART.LANG").WithLocStringIds("490").WithCaptionGroup(strGrp).DependsOn(11).Build()

        builder.AddColumn(13, "T_GKL.KURZ").WithLocStringIds("497").WithCaptionGroup(strGrp).WithJoin("LEFT JOIN T_GKL ON T_GKL.ID = LOS_VORGABE.ID_T_GKL").Build()
        builder.AddColumn(14, "T_GKL.LANG").WithLocStringIds("498").WithCaptionGroup(strGrp).DependsOn(13).Build()

        ' T_STKL is joined twice under the aliases T_STKLVON and T_STKLBIS so the from and to
        ' references resolve independently; the two columns share loc id 501 and differ only in
        ' their second id.
        builder.AddColumn(15, "T_STKLVON.KURZ").WithLocStringIds("501", "418").WithCaptionGroup(strGrp).WithJoin("LEFT JOIN T_STKL T_STKLVON ON T_STKLVON.ID = LOS_VORGABE.ID_T_STKL_VON").Build()
        builder.AddColumn(16, "T_STKLBIS.KURZ").WithLocStringIds("501", "1625").WithCaptionGroup(strGrp).WithJoin("LEFT JOIN T_STKL T_STKLBIS ON T_STKLBIS.ID = LOS_VORGABE.ID_T_STKL_BIS").Build()

        builder.AddColumn(17, "LOS_VORGABE.LAENGE_VON").WithLocStringIds("571", "418").WithFormat(strLangeFormat).WithCaptionGroup(strGrp).Build()
        builder.AddColumn(18, "LOS_VORGABE.LAENGE_BIS").WithLocStringIds("571", "1625").WithFormat(strLangeFormat).WithCaptionGroup(strGrp).Build()

        builder.AddColumn(19, "T_RINDENKENNZ.KURZ").WithLocStringIds("517").WithCaptionGroup(strGrp).WithJoin("LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = LOS_VORGABE.ID_T_RINDENKENNZ").Build()
        builder.AddColumn(20, "T_RINDENKENNZ.LANG").WithLocStringIds("518").WithCaptionGroup(strGrp).DependsOn(19).Build()

        builder.AddColumn(21, "ADR.KURZBEZEICHNUNG").WithLocStringIds("728").WithCaptionGroup(strGrp).WithJoin("LEFT JOIN ADR ON ADR.ID = LOS_VORGABE.ID_ADR").Build()
        builder.AddColumn(22, "T_NA.KURZ").WithLocStringIds("340").WithCaptionGroup(strGrp).WithJoin("LEFT JOIN T_NA ON T_NA.ID = LOS_VORGABE.ID_T_NA").Build()
        builder.AddColumn(23, "T_KALAMITAET.KURZ").WithLocStringIds("949").WithCaptionGroup(strGrp).WithJoin("LEFT JOIN T_KALAMITAET ON T_KALAMITAET.ID = LOS_VORGABE.ID_T_KALAMITAET").Build()
        Return builder.BuildAs(Function(name, table, cols) New C_Gen_LosVorgabe(name, table, cols))
    End Function


    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As PreviewConfig
        Dim cfg As New PreviewConfig With {.ModuleType = Me.ModuleType}
        ' A single field section of ten columns; columns 6 and 21 are in the default grid but not
        ' in the preview.
        cfg.Sections.Add(New PreviewSection With {
                .SectionType = PreviewSectionType.Field,
                .Title = "Losvorgabe$",
                .TitleLocId = 2646,
                .ColumnIds = New List(Of Integer) From {7, 8, 9, 11, 13, 15, 19, 16, 17, 18}
            })
        Return cfg
    End Function
End Class
