Namespace GenDataPreview

    ''' <summary>
    ''' Layout of the data preview of one generator module: its sections in display order.
    ''' </summary>
    Public Class PreviewConfig
        Public Property ModuleType As String = ""
        Private _sections As New List(Of PreviewSection)
        ''' <summary>
        ''' An array literal assigned here is copied, so sections can still be added afterwards.
        ''' </summary>
        Public Property Sections As IList(Of PreviewSection)
            Get
                Return _sections
            End Get
            Set(value As IList(Of PreviewSection))
                _sections = If(value Is Nothing, New List(Of PreviewSection), New List(Of PreviewSection)(value))
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One section of the preview: the module columns it shows, or its own SQL (CustomSQL).
    ''' </summary>
    Public Class PreviewSection
        Public Property SectionType As PreviewSectionType = PreviewSectionType.Field
        Public Property Title As String = ""
        Public Property TitleLocId As Integer
        Public Property ColumnIds As New List(Of Integer)
        Public Property RawSqlQuery As String = ""
        ''' <summary>Extra condition on the joined tables that a row of the section must meet.</summary>
        Public Property AddWhere As String = ""
    End Class

    ''' <summary>
    ''' Stored by name in EINST_HTML_PREVIEW_SECTION.TYPE; an empty TYPE is Field.
    ''' </summary>
    Public Enum PreviewSectionType
        Field = 0
        Text = 1
        Card = 2
        List = 3
        Table = 4
        CustomSQL = 5
        ''' <summary>An empty spacer, a kind the main window's preview (028 ucHtmlPreview) names.</summary>
        Spacer = 8
        ''' <summary>The names the main window's preview (028 ucHtmlPreview) gives the field and text kinds: a head of fields, a list of fields.</summary>
        Header = Field
        FieldList = Text
        ''' <summary>Other names of the same kinds, as the preview editor (028 F_HtmlPreviewEdit) names them.</summary>
        [Default] = Field
        GridViewSqlSection = Field
        CardList = Card
        ListViewSqlSection = Card
        EnumerationListSqlSection = List
        TableSqlSection = Table
        PlainTextSection = Text
        Sql = CustomSQL
        SQLCommand = CustomSQL
    End Enum

End Namespace
