' Builds the grid generator for report add-ons stored in CUSTOM_RIBBON_ADDONS. CreateGenerator
' registers the selectable columns with their joins and passes them through the builder into the
' private constructor. The resulting instance supplies the default column set and a FROM/WHERE
' pair that keeps only rows flagged as reports.
Imports System.Data.Common
Imports CalbeTra

Public Class C_Gen_ReportCust
    Inherits GenModule

    ' ----------------------------------------------------------------
    ' Logic
    ' ----------------------------------------------------------------
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' By default only the text and the file name taken from the command are shown; the ID,
        ' control caption and full command can be chosen.
        Return New List(Of Integer) From {4, 5}
    End Function

    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (FROM As String, WHERE As String)
        Dim FROM = GetFromSQL(0, BaseTable)
        ' ISNULL turns a missing flag into 0, so rows whose IST_REPORT is NULL are dropped just
        ' like rows set to 0.
        Dim WHERE As String = " ISNULL(CUSTOM_RIBBON_ADDONS.IST_REPORT,0) =1 " ' Standardfilter  
        ' Return Actual FROM and WHERE for SELECT Statement
        Return (FROM, WHERE)
    End Function

    Public Shared Function CreateGenerator() As C_Gen_ReportCust
        With New ModuleBuilder("REPORT_ADDONS", "CUSTOM_RIBBON_ADDONS")
            Dim lblGrp As StringsColumn = StringsColumn.Group("5260")

            .AddColumn(1, "CUSTOM_RIBBON_ADDONS.ID").WithCaption("ID").WithFormat("0x").WithCaptionGroup(lblGrp).Build()
            ' Column 2 has an empty select expression and only carries the CONTROLS join. Column 3
            ' depends on it because its STRINGS join reads CONTROLS.ID_STRINGS.
            .AddColumn(2, "").WithJoin("LEFT JOIN CONTROLS  ON CONTROLS.ID = CUSTOM_RIBBON_ADDONS.ID_CONTROLS").WithCaptionGroup(lblGrp).Build()
            .AddColumn(3, "STRINGS.STRING_FIX_DE").WithLocStringIds("1805").DependsOn(2).WithJoin("LEFT JOIN STRINGS  ON STRINGS.ID = CONTROLS.ID_STRINGS").WithCaptionGroup(lblGrp).Build()
            .AddColumn(4, "CUSTOM_RIBBON_ADDONS.TEXT").WithLocStringIds("2666").WithCaptionGroup(lblGrp).Build()
            .AddColumn(5, "dbo.f_midetor_GetFileName(CUSTOM_RIBBON_ADDONS.COMMAND)").WithLocStringIds("2664").WithCaptionGroup(lblGrp).Build()
            .AddColumn(6, "CUSTOM_RIBBON_ADDONS.COMMAND").WithLocStringIds("2665").WithCaptionGroup(lblGrp).Build()
            Return .BuildAs(Function(name, table, cols) New C_Gen_ReportCust(name, table, cols))
        End With
    End Function

    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Return Nothing
    End Function

End Class
