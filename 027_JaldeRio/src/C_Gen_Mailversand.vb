' Exposes the MAILVERSAND table to the generic module framework. CreateGenerator registers two
' caption groups of columns: the table's own fields and the linked ADR row. It passes them through
' BuildAs to the private constructor. GetMainFromWhere narrows rows by node tag on top of the ACL
' filter, splitting them by the IST_EMAIL flag and by whether a date column is filled. The default
' and preview lists refer to ids registered in CreateGenerator, which need not be contiguous.
Imports JaldeRio.GenDataPreview

Public Class C_Gen_Mailversand
    Inherits GenModule




    Private Sub New(pModuleType As String,
                    pBaseTable As String,
                    pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType,
                   pBaseTable,
                   pColumns)
    End Sub

    ''' <summary>
    ''' The node tag is ignored. Column 4 is listed without column 3, yet its ACL table comes only
    ''' from column 3's join, which it names through DependsOn.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {5, 10, 6, 11, 4, 15, 18}
    End Function

    Public Overrides Function GetMainFromWhere(pNodeTag As String,
                                               pId_ACL As Integer) As (String, String)
        Dim sFrom = GetFromSQL(0, Me.BaseTable)
        Dim sWhere As String = C_SqlDataSource.GetWhereACL(Me.BaseTable,
                                                           pId_ACL)
        ' Each recognised tag adds conditions to the ACL filter: two for the mail and print pairs,
        ' one for the intern pair. Any other tag, including the empty string, leaves the ACL
        ' filter unchanged.
        Select Case pNodeTag
            Case "VERSAND_MAIL_NO", "VERSAND_MAIL_YES"
                ' The If guards the joining AND, so a condition stands alone when nothing precedes
                ' it. For "VERSAND_MAIL_YES" with an empty ACL filter, this line gives
                ' "MAILVERSAND.IST_EMAIL = 1". The next line then appends "AND
                ' MAILVERSAND.DATUM_ERFOLGREICH_VERSANDT IS NOT NULL".
                sWhere = sWhere & If(sWhere = "", "", " AND ") & " MAILVERSAND.IST_EMAIL = 1 "
                ' A _YES tag keeps rows whose success date is set; a _NO tag keeps rows where it
                ' is NULL.
                sWhere = sWhere & If(sWhere = "", "", " AND ") & " MAILVERSAND.DATUM_ERFOLGREICH_VERSANDT IS " & If(pNodeTag = "VERSAND_MAIL_YES", " NOT NULL ", " NULL")
            Case "VERSAND_DRUCK_NO", "VERSAND_DRUCK_YES"
                ' The same two tests as the mail pair, applied to rows with IST_EMAIL = 0.
                sWhere = sWhere & If(sWhere = "", "", " AND ") & " MAILVERSAND.IST_EMAIL = 0 "
                sWhere = sWhere & If(sWhere = "", "", " AND ") & " MAILVERSAND.DATUM_ERFOLGREICH_VERSANDT IS " & If(pNodeTag = "VERSAND_DRUCK_YES", " NOT NULL ", " NULL")
            Case "VERSAND_INTERN_NO", "VERSAND_INTERN_YES"
                ' This pair does not test IST_EMAIL, only DATUM_DRUCK_INTERN. The If checks the
                ' _NO tag here, so VERSAND_INTERN_YES yields NOT NULL.
                sWhere = sWhere & If(sWhere = "", "", " AND ") & " MAILVERSAND.DATUM_DRUCK_INTERN IS " & If(pNodeTag = "VERSAND_INTERN_NO", " NULL ", " NOT NULL")
        End Select

        ' Only the WHERE text varies with the node tag; the FROM text is the same for every tag.
        GetMainFromWhere = (sFrom, sWhere)
    End Function

    Public Shared Function CreateGenerator() As C_Gen_Mailversand
        Dim builder As New ModuleBuilder("VERSAND_MAIL", "MAILVERSAND")
        Dim strGrpVersand As StringsColumn = StringsColumn.Group("3394")
        Dim strGrpAdr As StringsColumn = StringsColumn.Group("4712")

        builder.AddColumn(1, "MAILVERSAND.ID").WithCaption("ID").WithFormat("0x").WithCaptionGroup(strGrpVersand).Build()
        builder.AddColumn(3, "ACL.KURZ").WithLocStringIds("90").WithCaptionGroup(strGrpVersand).WithJoin("LEFT JOIN ACL ON ACL.ID = MAILVERSAND.ID_ACL").Build()
        builder.AddColumn(4, "ACL.LANG").WithLocStringIds("947").WithCaptionGroup(strGrpVersand).DependsOn(3).Build()
        builder.AddColumn(5, "MAILVERSAND.DATUM").WithLocStringIds("3383").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(strGrpVersand).Build()
        builder.AddColumn(6, "USERS.KURZ").WithLocStringIds("192").WithCaptionGroup(strGrpVersand).WithJoin("LEFT JOIN USERS ON USERS.ID = MAILVERSAND.ID_USERS").Build()
        builder.AddColumn(10, "MAILVERSAND.MODUL").WithLocStringIds("1806").WithCaptionGroup(strGrpVersand).Build()

        builder.AddColumn(11, "MAILVERSAND.DATUM_SENDEN_START").WithFormat("dd.MM.yyyy hh:mi:ss").Build()
        builder.AddColumn(12, "MAILVERSAND.DATUM_FEHLER").WithLocStringIds("3387").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(strGrpVersand).Build()
        builder.AddColumn(13, "MAILVERSAND.FEHLER").WithLocStringIds("3389").WithCaptionGroup(strGrpVersand).Build()
        builder.AddColumn(14, "MAILVERSAND.DATUM_ERFOLGREICH_VERSANDT").WithLocStringIds("3385").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(strGrpVersand).Build()
        builder.AddColumn(15, "MAILVERSAND.AN").WithLocStringIds("1132").WithCaptionGroup(strGrpVersand).Build()
        builder.AddColumn(16, "MAILVERSAND.CC").WithLocStringIds("1133").WithCaptionGroup(strGrpVersand).Build()
        builder.AddColumn(17, "MAILVERSAND.BCC").WithLocStringIds("1134").WithCaptionGroup(strGrpVersand).Build()
        builder.AddColumn(18, "MAILVERSAND.BETREFF").WithLocStringIds("1135").WithCaptionGroup(strGrpVersand).Build()
        builder.AddColumn(19, "MAILVERSAND.INHALT_TEXT").WithLocStringIds("3395").WithCaptionGroup(strGrpVersand).Build()
        builder.AddColumn(20, "MAILVERSAND.IST_EMAIL").WithLocStringIds("4719").WithCaptionGroup(strGrpVersand).Build()
        builder.AddColumn(21, "MAILVERSAND.BEMERKUNG_INTERN").WithLocStringIds("3392").WithCaptionGroup(strGrpVersand).Build()
        ' The derived table counts MAILVERSAND_DOKUMENTE rows per ID_MAILVERSAND. Because it is
        ' LEFT JOINed, a row with no documents shows NULL in this column rather than 0.
        builder.AddColumn(22, "MAIL_DOC.ANZAHL").WithLocStringIds("3393").WithFormat("0").WithCaptionGroup(strGrpVersand).WithJoin("LEFT JOIN ( SELECT COUNT(ID) ANZAHL, MAILVERSAND_DOKUMENTE.ID_MAILVERSAND FROM MAILVERSAND_DOKUMENTE GROUP BY MAILVERSAND_DOKUMENTE.ID_MAILVERSAND ) MAIL_DOC ON MAIL_DOC.ID_MAILVERSAND = MAILVERSAND.ID").Build()
        builder.AddColumn(23, "MAILVERSAND.DATUM_DRUCK_INTERN").WithLocStringIds("4713").WithFormat("dd.MM.yyyy hh:mi:ss").WithCaptionGroup(strGrpVersand).Build()
        'Druck intern

        builder.AddColumn(30, "CONVERT(NUMERIC,ADR.NUMMER)").WithLocStringIds("1000").WithCaptionGroup(strGrpAdr).WithJoin("LEFT JOIN ADR ON ADR.ID = MAILVERSAND.ID_ADR").Build()
        ' Columns 31 to 34 declare no join and read ADR through the join of column 30, which each
        ' names through DependsOn.
        builder.AddColumn(31, "ADR.KURZBEZEICHNUNG").WithLocStringIds("1003").WithCaptionGroup(strGrpAdr).DependsOn(30).Build()
        builder.AddColumn(32, "ADR.FIRMA").WithLocStringIds("1004").WithCaptionGroup(strGrpAdr).DependsOn(30).Build()
        builder.AddColumn(33, "ADR.VORNAME").WithLocStringIds("1006").WithCaptionGroup(strGrpAdr).DependsOn(30).Build()
        builder.AddColumn(34, "ADR.NAME").WithLocStringIds("1007").WithCaptionGroup(strGrpAdr).DependsOn(30).Build()
        Return builder.BuildAs(Function(name, table, cols) New C_Gen_Mailversand(name, table, cols))
    End Function


    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As PreviewConfig
        Dim cfg As New PreviewConfig With {.ModuleType = Me.ModuleType}
        ' A field section of five columns; the longer text columns get their own text sections
        ' below.
        cfg.Sections.Add(New PreviewSection With {
                .SectionType = PreviewSectionType.Field,
                .Title = "Mail$",
                .TitleLocId = 3377,
                .ColumnIds = New List(Of Integer) From {5, 10, 15, 18, 14}
            })
        ' A text section with column 21 only; its TitleLocId matches that column's loc id 3392.
        cfg.Sections.Add(New PreviewSection With {
                .SectionType = PreviewSectionType.Text,
                .Title = "Bemerkung$",
                .TitleLocId = 3392,
                .ColumnIds = New List(Of Integer) From {21}
            })
        ' A text section with column 13 only; its TitleLocId likewise matches the column's loc id
        ' 3389.
        cfg.Sections.Add(New PreviewSection With {
                .SectionType = PreviewSectionType.Text,
                .Title = "Fehler$",
                .TitleLocId = 3389,
                .ColumnIds = New List(Of Integer) From {13}
            })
        Return cfg
    End Function
End Class
