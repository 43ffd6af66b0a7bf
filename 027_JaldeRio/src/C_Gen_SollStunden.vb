' Builds the grid generator for target-hour headers in SOLLSTUNDEN_KOPF. CreateGenerator registers
' the columns, with their user, ACL and detail-hour joins, and passes them through the builder
' into the private constructor, so instances come only from there. Each instance filters rows by
' the caller's ACL id and describes one preview section made from the registered column ids.
Imports System.Data.Common
Imports CalbeTra

Public Class C_Gen_SollStunden
    Inherits GenModule

    ' ----------------------------------------------------------------
    ' Logic
    ' ----------------------------------------------------------------
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' The default columns come in this order, not by id, starting with the user (2) and the
        ' change date (5).
        Return New List(Of Integer) From {2, 5, 4, 9, 6, 7, 8}
    End Function

    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (FROM As String, WHERE As String)
        Dim FROM = GetFromSQL(0, BaseTable)
        ' The whole WHERE clause comes from GetWhereACL for the base table and the given ACL id;
        ' no other standard filter is added.
        Dim WHERE As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL) ' Nutzt Base Funktion!

        ' Return Actual FROM and WHERE for SELECT Statement
        Return (FROM, WHERE)
    End Function

    Public Shared Function CreateGenerator() As C_Gen_SollStunden
        With New ModuleBuilder("SOLLSTUNDEN", "SOLLSTUNDEN_KOPF")
            Dim lblGrpKopf As StringsColumn = StringsColumn.Group("5260")

            .AddColumn(1, "SOLLSTUNDEN_KOPF.ID").WithCaption("ID").WithFormat("0x").WithCaptionGroup(lblGrpKopf).Build()
            .AddColumn(2, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(lblGrpKopf).WithJoin("LEFT JOIN USERS ON USERS.ID = SOLLSTUNDEN_KOPF.ID_USERS").Build()
            ' The USERS_AND alias lets USERS be joined a second time for the changing user without
            ' clashing with column 2's join. ACL_ORG does the same for ACL.
            .AddColumn(3, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(lblGrpKopf).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = SOLLSTUNDEN_KOPF.ID_USERS_ANDERUNG").Build()
            .AddColumn(4, "SOLLSTUNDEN_KOPF.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(lblGrpKopf).Build()
            .AddColumn(5, "SOLLSTUNDEN_KOPF.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(lblGrpKopf).Build()
            .AddColumn(6, "ACL.LANG").WithLocStringIds("90", "1071").WithCaptionGroup(lblGrpKopf).WithJoin("LEFT JOIN ACL ON ACL.ID = SOLLSTUNDEN_KOPF.ID_ACL").Build()
            ' The KURZ columns 7 and 9 have no join of their own, so they depend on columns 6 and
            ' 8, whose joins supply the ACL and ACL_ORG aliases.
            .AddColumn(7, "ACL.KURZ").WithLocStringIds("90").WithCaptionGroup(lblGrpKopf).DependsOn(6).Build()
            .AddColumn(8, "ACL_ORG.LANG").WithLocStringIds("91", "1071").WithCaptionGroup(lblGrpKopf).WithJoin("LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = SOLLSTUNDEN_KOPF.ID_ACL_ORG").Build()
            .AddColumn(9, "ACL_ORG.KURZ").WithLocStringIds("91").WithCaptionGroup(lblGrpKopf).DependsOn(8).Build()
            .AddColumn(10, "SOLLSTUNDEN_KOPF.JAHR").WithLocStringIds("1571").WithFormat("0x").WithCaptionGroup(lblGrpKopf).Build()
            .AddColumn(11, "SOLLSTUNDEN_KOPF.ARBEITSTAGE").WithLocStringIds("4417").WithFormat("0").WithCaptionGroup(lblGrpKopf).Build()
            .AddColumn(12, "").WithJoin("LEFT JOIN SOLLSTUNDEN ON SOLLSTUNDEN.ID_SOLLSTUNDEN_KOPF = SOLLSTUNDEN_KOPF.ID").Build()
            ' Column 12 only adds the SOLLSTUNDEN detail join. Column 13 sums STUNDEN over those
            ' rows, and InGroupBy(False) keeps the summed value out of the grouping.
            .AddColumn(13, "SOLLSTUNDEN.STUNDEN").WithLocStringIds("4418").WithFormat("0.0").WithAggregate("SUM").InGroupBy(False).WithCaptionGroup(lblGrpKopf).DependsOn(12).Build()
            ' The average uses the pre-summed TOTAL subquery per header, so it does not need
            ' column 12's join. Zero or NULL working days give 0. For example, 160 hours over 20
            ' days gives 8.0, and a header with no detail rows gives NULL.
            .AddColumn(14, "CASE WHEN SOLLSTUNDEN_KOPF.ARBEITSTAGE IS NULL OR SOLLSTUNDEN_KOPF.ARBEITSTAGE = 0 THEN 0 ELSE TOTAL.TOTAL_STD / SOLLSTUNDEN_KOPF.ARBEITSTAGE END").WithLocStringIds("4419").WithFormat("0.0").WithCaptionGroup(lblGrpKopf).WithJoin("LEFT JOIN (SELECT SUM(STUNDEN) TOTAL_STD, ID_SOLLSTUNDEN_KOPF FROM SOLLSTUNDEN GROUP BY ID_SOLLSTUNDEN_KOPF) TOTAL ON TOTAL.ID_SOLLSTUNDEN_KOPF = SOLLSTUNDEN_KOPF.ID").Build()
            Return .BuildAs(Function(name, table, cols) New C_Gen_SollStunden(name, table, cols))
        End With
    End Function

    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Dim config As New GenDataPreview.PreviewConfig() With {
                .ModuleType = Me.ModuleType
            }
        ' The single field section shows the year, working days, organisation ACL name and average
        ' hours under the localised title 1572.
        config.Sections.Add(New GenDataPreview.PreviewSection() With {
                .SectionType = GenDataPreview.PreviewSectionType.Field,
                .Title = "kopf$", .TitleLocId = 1572,
                .ColumnIds = New List(Of Integer) From {10, 11, 8, 14}
            })
        Return config
    End Function
End Class
