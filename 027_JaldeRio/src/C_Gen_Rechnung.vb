' Configures a list module over the table passed to its constructor. It returns the FROM clause
' and ACL-based WHERE filter for a tree node tag, the default column ids, and a preview layout
' made of typed, titled sections of column ids. Only SQL fragments and id lists are returned here;
' none of these methods runs a query itself.
Imports JaldeRio.C_Enumerati
Partial Public Class C_Gen_Rechnung
    Inherits GenModule

    ''' <summary>
    ''' Loads the localized strings with ids 1294 and 1295 once, shared by every instance of the
    ''' class.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294,1295", "")
    ''' <summary>
    ''' Being Private, the constructor can only be called from code inside this class.
    ''' </summary>
    Private Sub New(moduleName As String, mainTable As String, columns As Dictionary(Of Integer, GenColumn))
        MyBase.New(moduleName, mainTable, columns)

    End Sub

    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        'bestimme die SQL Statements
        Dim mainFrom As String = BaseTable
        Dim mainWhere As String = ""
        ' Mid(pNodeTag, 8) returns the text from the eighth character on, which is empty when the
        ' tag has seven or fewer characters; such tags, and the tag "VIZ", get the unfiltered join
        ' with only the ACL condition.
        If Mid(pNodeTag, 8) = "" Or pNodeTag = "VIZ" Then
            mainFrom = GetFromSQL(0, "")
            mainWhere = C_SqlDataSource.GetWhereACL("RECH_KOPF", pId_ACL)
        Else
            ' For a longer tag such as "ABCDEFGKU", the suffix "KU" selects join 26 and the filter
            ' T_KAT_ADRESS.TYP = 'KU'.
            mainFrom = GetFromSQL(26, "")
            ' Doubling any apostrophe keeps the suffix a single SQL string literal. The ACL part
            ' uses the Add variant because a condition already comes before it.
            mainWhere = "T_KAT_ADRESS.TYP = '" & Replace(Mid(pNodeTag, 8), "'", "''") & "'" & C_SqlDataSource.GetWhereACLAdd("RECH_KOPF", pId_ACL)
        End If
        Return (mainFrom, mainWhere)
    End Function

    ''' <summary>
    ''' Gibt die Liste der Spaltenids zurück, welche als Standard für diesen Modultyp gedacht sind. Die Reihenfolge der Spalten wird danach in CalcListOfIdColumns im GenModule bestimmt und heissen dann ListOfIdColumns_DEFAULT
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Dim retVal As New List(Of Integer) From {
            2,
            14,
            21,
            22,
            25
        }
        Return retVal
    End Function

    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        ' Rechnung bearbeiten
        Dim retVal As New GenDataPreview.PreviewConfig With {
            .ModuleType = Me.ModuleType
        }
        ' Eight sections are added, each with a section type, a fallback title, a title
        ' localization id and the column ids it shows.
        retVal.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "Kopfdaten", .TitleLocId = 3231, .ColumnIds = New List(Of Integer) From {2, 14, 21, 81, 44, 55, 16, 15, 19}})
        retVal.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "Adr", .TitleLocId = 728, .ColumnIds = New List(Of Integer) From {79, 22, 59, 60}})
        retVal.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "Vertrag$", .TitleLocId = 729, .ColumnIds = New List(Of Integer) From {80}})
        ' This section alone has TitleLocId 0; every other section has a nonzero id.
        retVal.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "Freidaten", .TitleLocId = 0, .ColumnIds = New List(Of Integer) From {30, 31, 32, 33, 34, 35, 36, 37, 39, 40, 41}})
        retVal.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "Hab", .TitleLocId = 582, .ColumnIds = New List(Of Integer) From {210, 267, 268}})
        retVal.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "Waren", .TitleLocId = 839, .ColumnIds = New List(Of Integer) From {101, 104, 114}})
        retVal.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Text, .Title = "Bemerkung Ext", .TitleLocId = 706, .ColumnIds = New List(Of Integer) From {24}})
        retVal.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Text, .Title = "Bemerkung Int", .TitleLocId = 707, .ColumnIds = New List(Of Integer) From {23}})
        Return retVal
    End Function

End Class
