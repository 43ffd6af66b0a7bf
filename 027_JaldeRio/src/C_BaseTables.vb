' Declares two report-generator modules that describe queryable columns and supply the SQL source
' for each. Each module is built by its shared CreateGenerator, which registers columns with a
' ModuleBuilder and hands them to a private constructor through BuildAs. At query time,
' GetMainFromWhere returns a FROM part and a WHERE part for the module's columns to select from.
' The table-list module assembles its FROM part as an inline UNION ALL of constant rows. The users
' module relies on per-column joins and supplies preview sections.
Imports CalbeTra

''' <summary>
''' Tabellenliste
''' </summary>
Public Class C_Gen_Tabelle
    Inherits GenModule


    ''' <summary>
    ''' Private so that instances come only from CreateGenerator, with the column dictionary the
    ''' builder produced.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    ''' <summary>
    ''' Only the name and selection count are shown by default; the ID column exists but has to be
    ''' picked.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {C_GenTags.Gen_Tabelle_NAME, C_GenTags.Gen_Tabelle_AUSWAHL}
    End Function

    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim myValue As String
        Dim myWherePart As String = ""
        Dim myFromPart As String = ""
        Dim vTabelle As List(Of MyList) = New List(Of MyList)

        ' The long and short tag forms pick the same list. A tag matching no case leaves the list
        ' empty, which the check below handles.
        Select Case pNodeTag
            Case "TABELLE", "TBL"
                vTabelle = C_SqlDataSource.GetTabele()
            Case "SP_TABELLE", "SP_TBL"
                vTabelle = C_SqlDataSource.GetTabeleTSP()
            Case "TABELLE_FBW", "TBL_FBW"
                vTabelle = C_SqlDataSource.GetTabelePlanung_FBW()
            Case "TABELLE_OBRINO", "TBL_OBRINO"
                vTabelle = C_SqlDataSource.GetTabelePlanung_OBRINO()
            Case "TABELLE_KLR", "TBL_KLR"
                vTabelle = C_SqlDataSource.GetTabeleKLR()
            Case "TABELLE_FOERDER", "TBL_FOERDER"
                vTabelle = C_SqlDataSource.GetTabeleFoerderug()
            Case "TABELLE_ELD", "TBL_ELD"
                vTabelle = C_SqlDataSource.GetTabeleEldatSmart()
            Case "STEH_TABELLE", "STEH_TBL"
                vTabelle = C_SqlDataSource.GetTabeleSteh()
        End Select

        If vTabelle.Count = 0 Then
            ' An empty list still yields a derived table aliased T with columns ID, NAME and
            ' AUSWAHL. The column expressions T.ID, T.NAME and T.AUSWAHL therefore still resolve,
            ' and the result is one row of NULLs.
            Return (" ( SELECT NULL ID, NULL NAME, NULL AUSWAHL) T ", "")
        End If

        ' Sorting first means the union parts are written in name order.
        vTabelle = vTabelle.OrderBy(Function(x) x.Name).ToList()

        myValue = ""

        For i = 0 To vTabelle.Count - 1
            ' Each entry becomes one SELECT, and every SELECT after the first is preceded by UNION
            ' ALL. Single quotes in names are doubled. For example, ID 7, name A'B and an empty
            ' Tag give " SELECT 7 AS ID , N'A''B' AS NAME ,  0 as AUSWAHL ". A Tag of X instead
            ' gives "COUNT(ID) AS AUSWAHL FROM X", which counts that table's rows.
            myValue = myValue & If(myValue = "", "", " UNION ALL ") & " SELECT " & CStr(vTabelle.Item(i).ID) & " AS ID , N'" & Replace(vTabelle.Item(i).Name, "'", "''") & "' AS NAME , " & If(vTabelle.Item(i).Tag = "", " 0 as AUSWAHL ", " COUNT(ID) AS AUSWAHL FROM " & vTabelle.Item(i).Tag)

        Next

        ' The alias T wraps the union and matches the T-prefixed column expressions registered in
        ' CreateGenerator. The WHERE part stays empty.
        myFromPart = " ( " & myValue & " ) T "

        Return (myFromPart, myWherePart)
    End Function

    Public Shared Function CreateGenerator() As C_Gen_Tabelle

        ' The second builder argument is empty because GetMainFromWhere builds the FROM part
        ' itself rather than naming a table.
        Dim vColBuilder As New ModuleBuilder("TBL", "")

        Dim c_groupTable As StringsColumn = StringsColumn.Group("5260")
        ' All three columns share one caption group. IgnoreOrderBy is applied only to ID.
        vColBuilder.AddColumn(C_GenTags.Gen_Tabelle_ID, "T.ID").WithCaption("ID").WithFormat("0x").IgnoreOrderBy().WithCaptionGroup(c_groupTable).Build()
        vColBuilder.AddColumn(C_GenTags.Gen_Tabelle_NAME, "T.NAME").WithLocStringIds("428").WithCaptionGroup(c_groupTable).Build()
        vColBuilder.AddColumn(C_GenTags.Gen_Tabelle_AUSWAHL, "T.AUSWAHL").WithLocStringIds("222").WithFormat("0").WithCaptionGroup(c_groupTable).Build()

        ' BuildAs passes the collected columns to the private constructor through the lambda.
        Return vColBuilder.BuildAs(Of C_Gen_Tabelle)(Function(name, table, cols) New C_Gen_Tabelle(name, table, cols))
    End Function

    ''' <summary>
    ''' No preview is offered for this module.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Return Nothing
    End Function
End Class

''' <summary>
''' Benutzerliste
''' </summary>
Public Class C_Gen_Users
    Inherits GenModule

    ''' <summary>
    ''' Loaded once per type and shared by all instances. The keys 1294 and 1295 are read when
    ''' building the UNZULASSIG column below.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294,1295", "")

    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {
            C_GenTags.Users_KURZ,
            C_GenTags.Users_LANG,
            C_GenTags.Users_ANGELT_AM,
            C_GenTags.Users_ID_USERS_VERTRETER,
            C_GenTags.Users_VERTRETER_VON,
            C_GenTags.Users_VERTRETER_BIS,
            C_GenTags.Users_UNZULASSIG
        }
    End Function

    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        ' The FROM part comes from the inherited GetFromSQL for the base table, with no WHERE
        ' filter. pNodeTag and pId_ACL do not change the result.
        Dim myFromPart As String = GetFromSQL(0, BaseTable)
        Dim myWherePart As String = ""
        Return (myFromPart, myWherePart)
    End Function


    Public Shared Function CreateGenerator() As C_Gen_Users
        Dim colBuilder = New ModuleBuilder("USERS", "USERS")

        Dim c_groupDefault As StringsColumn = StringsColumn.Group("4741")
        Dim c_groupAeltesterACL As StringsColumn = StringsColumn.Group("4740")
        colBuilder.AddColumn(C_GenTags.Users_ID, "USERS.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(c_groupDefault).Build()
        colBuilder.AddColumn(C_GenTags.Users_KURZ, "USERS.KURZ").WithLocStringIds("135").WithCaptionGroup(c_groupDefault).Build()
        colBuilder.AddColumn(C_GenTags.Users_DATUM_ANDERUNG, "USERS.DATUM_ANDERUNG").WithLocStringIds("139").WithFormat("dd.MM.yyyy").WithCaptionGroup(c_groupDefault).Build()
        colBuilder.AddColumn(C_GenTags.Users_ANGELT_AM, "USERS.ANGELT_AM").WithLocStringIds("138").WithFormat("dd.MM.yyyy").WithCaptionGroup(c_groupDefault).Build()
        colBuilder.AddColumn(C_GenTags.Users_LANG, "USERS.LANG").WithLocStringIds("136").WithCaptionGroup(c_groupDefault).Build()
        colBuilder.AddColumn(C_GenTags.Users_VERTRETER_VON, "USERS.VERTRETER_VON").WithLocStringIds("15").WithFormat("dd.MM.yyyy").WithCaptionGroup(c_groupDefault).Build()
        colBuilder.AddColumn(C_GenTags.Users_VERTRETER_BIS, "USERS.VERTRETER_BIS").WithLocStringIds("16").WithFormat("dd.MM.yyyy").WithCaptionGroup(c_groupDefault).Build()
        ' The localized texts are embedded as SQL literals. A value of 1 shows the 1295 text,
        ' while any other value, including NULL, falls to ELSE and shows the 1294 text.
        colBuilder.AddColumn(C_GenTags.Users_UNZULASSIG, "(Case When USERS.UNZULASSIG=1 Then '" & colStringUni("1295") & "' ELSE '" & colStringUni("1294") & "' END)").WithLocStringIds("13").WithCaptionGroup(c_groupDefault).Build()
        ' The self-join under alias USERS0 lets the user's representative show by KURZ instead of
        ' by ID.
        colBuilder.AddColumn(C_GenTags.Users_ID_USERS_VERTRETER, "USERS0.KURZ").WithLocStringIds("137").WithCaptionGroup(c_groupDefault).
            WithJoin("LEFT JOIN USERS USERS0 ON USERS0.ID = USERS.ID_USERS_VERTRETER").Build()
        colBuilder.AddColumn(C_GenTags.Users_LANGUAGE, "USERS.LANGUAGE").WithLocStringIds("294").WithCaptionGroup(c_groupDefault).Build()
        colBuilder.AddColumn(C_GenTags.Users_ID_ADR_ANSPRECH, "ADR.KURZBEZEICHNUNG").WithLocStringIds("240").WithCaptionGroup(c_groupDefault).
            WithJoin("LEFT JOIN ADR ON ADR.ID = USERS.ID_ADR_ANSPRECH").Build()
        ' ACL is joined under separate aliases for each foreign key, so ACL_ZENTRALE and
        ' ACL_LETZTEANMELDUNG can appear side by side. The KURZ and LANG columns declare
        ' DependsOn, because they use that alias without their own join.
        colBuilder.AddColumn(C_GenTags.Users_ID_ACL_ZENTRALE, "ACL_ZENTRALE.ACL").WithLocStringIds("3157", "1987").WithCaptionGroup(c_groupDefault).
            WithJoin("LEFT JOIN ACL ACL_ZENTRALE ON ACL_ZENTRALE.ID = USERS.ID_ACL_ZENTRALE").Build()
        colBuilder.AddColumn(C_GenTags.Users_ID_ACL_ZENTRALE_KURZ, "ACL_ZENTRALE.KURZ").WithLocStringIds("3157", "4739").WithCaptionGroup(c_groupDefault).DependsOn(C_GenTags.Users_ID_ACL_ZENTRALE).Build()
        colBuilder.AddColumn(C_GenTags.Users_ID_ACL_ZENTRALE_LANG, "ACL_ZENTRALE.LANG").WithLocStringIds("3157", "146").WithCaptionGroup(c_groupDefault).DependsOn(C_GenTags.Users_ID_ACL_ZENTRALE).Build()
        colBuilder.AddColumn(C_GenTags.Users_ID_ACL_LETZTEANMELDUNG, "ACL_LETZTEANMELDUNG.ACL").WithLocStringIds("1387", "1987").WithCaptionGroup(c_groupDefault).
            WithJoin("LEFT JOIN ACL ACL_LETZTEANMELDUNG ON ACL_LETZTEANMELDUNG.ID = USERS.ID_ACL_LETZTEANMELDUNG").Build()
        colBuilder.AddColumn(C_GenTags.Users_ID_ACL_LETZTEANMELDUNG_KURZ, "ACL_LETZTEANMELDUNG.KURZ").WithLocStringIds("1387", "4739").WithCaptionGroup(c_groupDefault).DependsOn(C_GenTags.Users_ID_ACL_LETZTEANMELDUNG).Build()
        colBuilder.AddColumn(C_GenTags.Users_ID_ACL_LETZTEANMELDUNG_LANG, "ACL_LETZTEANMELDUNG.LANG").WithLocStringIds("1387", "146").WithCaptionGroup(c_groupDefault).DependsOn(C_GenTags.Users_ID_ACL_LETZTEANMELDUNG).Build()

        ' This column has an empty expression and only carries the join to the link table. Since
        ' the join is keyed on ID_USERS, a user with several links appears once per link row.
        colBuilder.AddColumn(C_GenTags.ACL_USER, "").WithJoin("LEFT JOIN TSP_USERS_ACL ON TSP_USERS_ACL.ID_USERS = USERS.ID").Build()
        ' Depends on ACL_USER so that TSP_USERS_ACL is joined before ACL_USERS refers to it. Its
        ' own KURZ and LANG columns in turn depend on this column for the ACL_USERS alias.
        colBuilder.AddColumn(C_GenTags.ACL_USER_ACL, "ACL_USERS.ACL").WithLocStringIds("1987").WithCaptionGroup(c_groupAeltesterACL).DependsOn(C_GenTags.ACL_USER).
            WithJoin("LEFT JOIN ACL ACL_USERS ON ACL_USERS.ID = TSP_USERS_ACL.ID_ACL").Build()
        colBuilder.AddColumn(C_GenTags.ACL_USER_ACL_KURZ, "ACL_USERS.KURZ").WithLocStringIds("4739").WithCaptionGroup(c_groupAeltesterACL).DependsOn(C_GenTags.ACL_USER_ACL).Build()
        colBuilder.AddColumn(C_GenTags.ACL_USER_ACL_LANG, "ACL_USERS.LANG").WithLocStringIds("146").WithCaptionGroup(c_groupAeltesterACL).DependsOn(C_GenTags.ACL_USER_ACL).Build()

        Return colBuilder.BuildAs(Of C_Gen_Users)(Function(name, table, cols) New C_Gen_Users(name, table, cols))
    End Function

    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        ' The preview carries the module's type and two sections: a field section with the user's
        ' header data and a list section with the linked ACL names.
        Dim vConfig As New GenDataPreview.PreviewConfig With {
            .ModuleType = ModuleType
        }
        ' Title is given both as a string and as a localization ID. The column IDs must be among
        ' those registered in CreateGenerator.
        vConfig.Sections.Add(
                New GenDataPreview.PreviewSection With {
                    .SectionType = GenDataPreview.PreviewSectionType.Field,
                    .Title = "kopf$",
                    .TitleLocId = 192,
                    .ColumnIds = New List(Of Integer) From {
                        C_GenTags.Users_KURZ, C_GenTags.Users_LANGUAGE,
                        C_GenTags.Users_VERTRETER_VON, C_GenTags.Users_VERTRETER_BIS,
                        C_GenTags.Users_ID_ACL_ZENTRALE_LANG, C_GenTags.Users_ID_ACL_LETZTEANMELDUNG_LANG,
                        C_GenTags.Users_UNZULASSIG
                    }
                })
        ' The list section shows ACL_USER_ACL_LANG, whose DependsOn chain pulls in both the
        ' link-table join and the ACL_USERS join.
        vConfig.Sections.Add(
                New GenDataPreview.PreviewSection With {
                    .SectionType = GenDataPreview.PreviewSectionType.List,
                    .Title = "acl$",
                    .TitleLocId = 1153,
                    .ColumnIds = New List(Of Integer) From {
                        C_GenTags.ACL_USER_ACL_LANG
                    }
                })
        Return vConfig
    End Function
End Class
