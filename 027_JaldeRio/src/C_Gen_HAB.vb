' Supplies one GenModule's SQL source and row filter for navigation node tags, its default column
' ids and its record preview layout. GetMainFromWhere returns a (FROM, WHERE) pair. For a fixed
' set of tags it replaces BaseTable with a generated FROM and restricts rows by the caller's ACL
' entry. It then adds tag-specific joins and conditions. GetDefaultColumnIds and GetPreviewConfig
' build new lists on each call, so callers may change them without affecting later calls.
Imports CalbeTra

Partial Public Class C_Gen_HAB
    Inherits GenModule

    ''' <summary>
    ''' Shared by all instances and loaded once, when the class's shared members are first
    ''' initialized.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294,1295,3154", "")

    ''' <summary>
    ''' Being Private, instances can only be created from code inside this class, including its
    ''' other partial parts. All three arguments go unchanged to GenModule.
    ''' </summary>
    Private Sub New(moduleName As String, mainTable As String, columns As Dictionary(Of Integer, GenColumn))
        MyBase.New(moduleName, mainTable, columns)
    End Sub

    ''' <summary>
    ''' Tags outside the list below get BaseTable with an empty WHERE, which means no ACL or status
    ''' restriction.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim strFrom As String = BaseTable
        Dim strWhere As String = ""
        ' The StartsWith test admits every tag with the "HAB_KOMBI_" prefix, not one fixed tag.
        If pNodeTag = "HIZ" _
                                OrElse pNodeTag = "RECH_HDS" _
                                OrElse pNodeTag = "RECH_HW" _
                                OrElse pNodeTag = "HAB" _
                                OrElse pNodeTag = "ANDERUNG_HDS" _
                                OrElse pNodeTag = "ANGEBOT_HDS" _
                                OrElse pNodeTag = "ABRECHNUNG" _
                                OrElse pNodeTag = "AUFTRAG_HDS" _
                                OrElse pNodeTag = "BM_HDS" _
                                OrElse pNodeTag.StartsWith("HAB_KOMBI_") _
                                OrElse pNodeTag = "LAGER_HDS" Then

            ' The conditions built below name HAB_KOPF and ACL, so this generated FROM has to
            ' supply those tables.
            strFrom = GetFromSQL(3, "")

            ' Reads the five level columns of the caller's ACL row. If no row matches, strWhere
            ' stays empty and no ACL restriction is applied.
            Dim dt As DataTable = DALLgen.C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & pId_ACL)
            If dt.Rows.Count <> 0 Then
                ' The first non-null level, checked from 0 to 4, decides the filter. If ID_ACL_0
                ' is set, only records of that exact ACL id match. If ID_ACL_0 is null and
                ' ID_ACL_1 is 7, the condition is "ACL.ID_ACL_1 = 7", which matches every record
                ' whose ACL shares level-1 value 7. If all five are null, nothing is added.
                If Not IsDBNull(dt.Rows(0)("ID_ACL_0")) Then
                    strWhere &= "HAB_KOPF.ID_ACL = " & pId_ACL
                ElseIf Not IsDBNull(dt.Rows(0)("ID_ACL_1")) Then
                    strWhere &= "ACL.ID_ACL_1 = " & dt.Rows(0)("ID_ACL_1")
                ElseIf Not IsDBNull(dt.Rows(0)("ID_ACL_2")) Then
                    strWhere &= "ACL.ID_ACL_2 = " & dt.Rows(0)("ID_ACL_2")
                ElseIf Not IsDBNull(dt.Rows(0)("ID_ACL_3")) Then
                    strWhere &= "ACL.ID_ACL_3 = " & dt.Rows(0)("ID_ACL_3")
                ElseIf Not IsDBNull(dt.Rows(0)("ID_ACL_4")) Then
                    strWhere &= "ACL.ID_ACL_4 = " & dt.Rows(0)("ID_ACL_4")
                End If
            End If
            dt = Nothing

            ' strFrom is passed back into GetFromSQL so the extra join extends the ACL-ready FROM
            ' rather than replacing it. The remaining tags (HIZ, HAB, ABRECHNUNG, LAGER_HDS and
            ' HAB_KOMBI_*) keep only the ACL filter.
            Select Case pNodeTag
                Case "AUFTRAG_HDS"
                    strFrom = GetFromSQL(39, strFrom)
                    ' " AND " is inserted only when the ACL step produced a condition. This gives,
                    ' for example, "ACL.ID_ACL_1 = 7 AND HAB.ID_AUFTRAG_KOPF IS NULL", or the bare
                    ' IS NULL test when there is no ACL condition.
                    strWhere &= If(strWhere = "", "", " AND ") & "HAB.ID_AUFTRAG_KOPF IS NULL"
                Case "ANDERUNG_HDS", "BM_HDS", "RECH_HDS", "ANGEBOT_HDS"
                    strFrom = GetFromSQL(2, strFrom)
                    ' Keeps only heads whose DATUM_ABGESCHLOSSEN is still null, a column that the
                    ' join added by GetFromSQL(2, …) brings in.
                    strWhere &= If(strWhere = "", "", " AND ") & "HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN IS NULL"
                Case "RECH_HW"
                    ' Uses the same join and null-date condition as the group above.
                    strFrom = GetFromSQL(2, strFrom)
                    strWhere &= If(strWhere = "", "", " AND ") & "HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN IS NULL"
            End Select
        End If
        Return (strFrom, strWhere)

    End Function

    ''' <summary>
    ''' RECH_HW gets its own twelve ids. Every other tag, including an empty one, gets the four-id
    ''' list.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Select Case pNodeTag
            Case "RECH_HW"
                Return New List(Of Integer) From {10,
                                                          696,
                                                          699,
                                                          697,
                                                          698,
                                                          730,
                                                          731,
                                                          732,
                                                          733,
                                                          734,
                                                          735,
                                                          736}
            Case Else
                Return New List(Of Integer) From {10,
                                                          12,
                                                          13,
                                                          71}
        End Select

    End Function

    ''' <summary>
    ''' Builds the same five sections whatever pNodeTag holds. Each section pairs a display type
    ''' (Field, Card or Table) with a title, a TitleLocId and the column ids it shows, and the
    ''' sections are added in the order listed.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        ' ModuleType comes from the base class, so the preview is tied to this module.
        Dim config As New GenDataPreview.PreviewConfig With {
            .ModuleType = ModuleType
        }
        config.Sections.Add(
                New GenDataPreview.PreviewSection With {
                    .SectionType = GenDataPreview.PreviewSectionType.Field,
                    .Title = "Kopfdaten",
                    .TitleLocId = 578,
                    .ColumnIds = New List(Of Integer) From {10,
                                                    14,
                                                    11,
                                                    12,
                                                    35,
                                                    36,
                                                    37,
                                                    38,
                                                    244,
                                                    19,
                                                    245,
                                                    246,
                                                    247}
                })
        config.Sections.Add(
                New GenDataPreview.PreviewSection With {
                    .SectionType = GenDataPreview.PreviewSectionType.Field,
                    .Title = "Freidaten",
                    .TitleLocId = 579,
                    .ColumnIds = New List(Of Integer) From {130,
                                                    131,
                                                    132,
                                                    133,
                                                    134,
                                                    135,
                                                    136,
                                                    137,
                                                    138,
                                                    139,
                                                    140,
                                                    141,
                                                    142,
                                                    143,
                                                    144,
                                                    145,
                                                    146,
                                                    147,
                                                    148,
                                                    149}
                })
        ' Polterdaten and Losdaten use the Card type, unlike the two Field sections before them.
        config.Sections.Add(
                New GenDataPreview.PreviewSection With {
                    .SectionType = GenDataPreview.PreviewSectionType.Card,
                    .Title = "Polterdaten",
                    .TitleLocId = 581,
                    .ColumnIds = New List(Of Integer) From {120, 212, 211, 944, 945}
                })
        config.Sections.Add(
                New GenDataPreview.PreviewSection With {
                    .SectionType = GenDataPreview.PreviewSectionType.Card,
                    .Title = "Losdaten",
                    .TitleLocId = 580,
                    .ColumnIds = New List(Of Integer) From {90, 95, 92}
                })
        ' Habdaten is the only section of Table type.
        config.Sections.Add(
                New GenDataPreview.PreviewSection With {
                    .SectionType = GenDataPreview.PreviewSectionType.Table,
                    .Title = "Habdaten",
                    .TitleLocId = 582,
                    .ColumnIds = New List(Of Integer) From {59,
                                                           57,
                                                           66,
                                                           67,
                                                           68}
                })
        Return config
    End Function

End Class
