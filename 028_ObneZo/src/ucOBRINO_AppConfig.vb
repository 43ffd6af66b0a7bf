' Loads, edits and saves one measure's app configuration: its name, active flag, main colour and
' the set of fields shown in the detail and overview lists. A host calls Init first to set the
' type and the localized captions. It then sets Id_AppKonfig, which looks up the measure row and
' hands its ID to both field panels, and calls RefreshData to fill the editors and the tree.
' Ticking cells in the tree adds fields to or removes them from the two panels, and those panels
' supply the row positions when SaveData writes the measure row and merges its field rows.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports LanviVo
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports JalviVia
Imports DorlaVex
Imports WfpLocCore
''' <summary>
''' Settings panel for one measure type (ObrinoTyp) within one app configuration. The tree holds one
''' group node per field table, with that table's fields as child nodes. The two
''' ucOBRINO_AppConfigFields panels hold the chosen detail and overview fields and their order.
''' </summary>
Public Class ucOBRINO_AppConfig
    ''' <summary>
    ''' Measure type set by Init; it filters the ID lookup, picks the type-specific group in
    ''' RefreshData and is saved as TYP.
    ''' </summary>
    Dim ObrinoTyp As String
    Dim ConfigId As Integer
    ''' <summary>
    ''' ID of the measure row for this configuration and type, or 0 when GetMasnahmeID finds none.
    ''' </summary>
    Dim ItemId As Integer
    ''' <summary>
    ''' True while the panel is editable; it is the inverse of the value last passed to
    ''' EnableButtons, and it decides whether the SQL dialog opens read-only.
    ''' </summary>
    Dim isEditMode As Boolean = False
    ''' <summary>
    ''' Localized strings keyed by number, loaded in Init; RefreshData reads group names from it, so
    ''' Init must run first.
    ''' </summary>
    Dim ColString As Collection

    Public Sub New()

        ' Dieser Aufruf ist für den Designer.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub
    ''' <summary>
    ''' Hidden from designer serialization, so the form designer never writes a value for this
    ''' property into InitializeComponent, where setting it would run a database query.
    ''' </summary>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_AppKonfig As Integer
        Get
            Return ConfigId
        End Get
        Set(value As Integer)
            ' ConfigId must be stored before GetMasnahmeID runs, because that query reads
            ' Id_AppKonfig. Init must also have run, since the query filters by ObrinoTyp.
            ConfigId = value
            ItemId = GetMasnahmeID()
            ' Both field panels get the same measure ID, so they load and save against the same
            ' row.
            ucFieldDetail.Id_ObrinoItem = Id_ObrinoItem
            ucFieldOverview.Id_ObrinoItem = Id_ObrinoItem
        End Set
    End Property
    Public ReadOnly Property Id_ObrinoItem As Integer
        Get
            Return ItemId
        End Get
    End Property

    Public Sub Init(pObrinoType As String)
        ObrinoTyp = pObrinoType
        ' Loads every caption this panel needs in one call; each later ColString("nnnn") lookup
        ' reads from this collection by key.
        ColString = C_Loc.LoadColString(0, "4298,3073,3075,3076,3077,3078,3079,3068,3066,3067,3746,3747,4296,4295,4297,4294,4299,2740,2742,2698,3301,4302,4303", "")
        ' The "DETAIL" and "OVERVIEW" keys tell the shared field-panel control which list it
        ' manages.
        ucFieldDetail.Init("DETAIL", ColString("4298"))
        ucFieldOverview.Init("OVERVIEW", ColString("4299"))
        colDetail.Caption = ColString("4302")
        colOverview.Caption = ColString("4299")
        colDATATYPE.Caption = ColString("2740")
        colREADONLY.Caption = ColString("2742")
        colMANDATORY.Caption = ColString("2698")
        colDEFAULT_VALUE.Caption = ColString("3301")
        colUSER_EDIT.Caption = ColString("4294")
        colBEZEICHNUNG.Caption = ColString("4297")
        colIST_FILTER.Caption = ColString("4295")
        colSQL.Caption = ColString("4296")
        ' Loads the form's remaining localized strings after the tree column captions have been
        ' set by hand.
        C_Loc.LoadFormStrings(Me, "ucOBRINO_AppConfig", True)
    End Sub
    Public Function GetMasnahmeID() As Integer
        ' Quotes in the type are doubled, so the type stays a single SQL string literal. The
        ' configuration ID is appended after a literal 0, so ID 7 becomes "=07", which is still a
        ' valid number.
        Dim dt As DataTable = C_Data.Table("SELECT ID FROM OBRINO_APP_KONFIG_MASSNAHME WHERE TYP='" & Replace(ObrinoTyp, "'", "''") & "' AND ID_OBRINO_APP_KONFIG =0" & Id_AppKonfig)
        If dt.Rows.Count > 0 Then
            ' Putting "0" in front makes a NULL or empty ID convert to 0 instead of throwing.
            Return CInt("0" & dt.Rows(0)(0).ToString())
        End If
        dt = Nothing
        Return 0
    End Function
    ''' <summary>
    ''' Value True means view mode: the group box and the tree are disabled and the colour picker is
    ''' locked. The two field panels get Value unchanged and handle it themselves.
    ''' </summary>
    Public Sub EnableButtons(Value As Boolean)
        isEditMode = Not Value
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcMassnahme)
        tlData.OptionsBehavior.Editable = Not Value
        ucFieldOverview.EnableButtons(Value)
        ucFieldDetail.EnableButtons(Value)
        cpeObrinoFarbeHaupt.Enabled = Not Value
    End Sub
    Public Function ValidData() As Boolean
        ' Only the required fields in the measure group box are checked; the tree and the field
        ' panels are not validated here.
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcMassnahme) Then Return False


        Return True
    End Function

    Private Function getRepositoryCheck() As RepositoryItemCheckEdit
        Return CType(New RepositoryItemCheckEdit(), RepositoryItemCheckEdit)
    End Function
    ''' <summary>
    ''' Shared factory, used for the label column with a limit of 50 characters.
    ''' </summary>
    Public Shared Function getRepositoryText(pMaxLength As Integer) As RepositoryItemTextEdit
        Return New RepositoryItemTextEdit() With {
            .MaxLength = pMaxLength
        }
    End Function
    ''' <summary>
    ''' The cell keeps a text box you can type into and adds one default button; clicking it opens
    ''' the SQL dialog through tlData_Btn_Click.
    ''' </summary>
    Private Function getRepositoryBtn() As RepositoryItemButtonEdit
        Dim btnText As New RepositoryItemButtonEdit()
        btnText.Buttons.Clear()
        btnText.AutoHeight = False
        btnText.Buttons.AddRange(New EditorButton() {New EditorButton()})
        btnText.Name = "ribeBTN"
        btnText.TextEditStyle = TextEditStyles.Standard

        AddHandler btnText.ButtonClick, AddressOf tlData_Btn_Click

        Return btnText
    End Function
    Public Sub RefreshData()
        ' Group nodes use the negative IDs -1 to -8. The tree event handlers treat Tag.ID <= 0 as
        ' a group row. Each entry's tag is the TYP value that fields from T_OBRINO_FELDER are matched
        ' against.
        Dim MassnahmeTypen As New List(Of MyList) From {
            New MyList(ColString("3073"), -1, "OBRINO_KOPF")
        }
        ' Only one type-specific plan group, with ID -2, is added, and only for the five known
        ' types. Any other type gets no -2 group, so the list runs -1, -3, -4 and so on.
        If ObrinoTyp = "OBRINO_HOLZEINSCHLAG" Then
            MassnahmeTypen.Add(New MyList(ColString("3075"), -2, "OBRINO_PLAN_HOLZEINSCHLAG"))
        ElseIf ObrinoTyp = "OBRINO_PFLANZUNG" Then
            MassnahmeTypen.Add(New MyList(ColString("3077"), -2, "OBRINO_PLAN_PFLANZUNG"))
        ElseIf ObrinoTyp = "OBRINO_PFLEGE" Then
            MassnahmeTypen.Add(New MyList(ColString("3076"), -2, "OBRINO_PLAN_PFLEGE"))
        ElseIf ObrinoTyp = "OBRINO_KAEFER" Then
            MassnahmeTypen.Add(New MyList(ColString("3078"), -2, "OBRINO_PLAN_KAEFER"))
        ElseIf ObrinoTyp = "OBRINO_SONSTIGES" Then
            MassnahmeTypen.Add(New MyList(ColString("3079"), -2, "OBRINO_PLAN_SONSTIGE"))
        End If


        MassnahmeTypen.Add(New MyList(ColString("3068"), -3, "OBRINO_KOPF_AUSFUEHRENDE"))
        MassnahmeTypen.Add(New MyList(ColString("4303"), -4, "OBRINO_KOPF_FREIE_MEHRFACHAUSWAHL"))
        MassnahmeTypen.Add(New MyList(ColString("3746"), -5, "OBRINO_KOPF_GEFAEHRDUNG"))
        MassnahmeTypen.Add(New MyList(ColString("3747"), -6, "OBRINO_KOPF_SCHUTZOBJEKT"))
        MassnahmeTypen.Add(New MyList(ColString("3067"), -7, "OBRINO_KOPF_VERFAHREN"))
        MassnahmeTypen.Add(New MyList(ColString("3066"), -8, "OBRINO_KOPF_WERKZEUG"))

        Dim dt As DataTable = C_Data.Table($"SELECT M.ID
                , M.NAME
                , M.FARBE_HAUPT
                , M.IST_AKTIVE
                FROM OBRINO_APP_KONFIG_MASSNAHME M WHERE ID=0{Id_ObrinoItem}")
        ' With no stored measure, a blank row is built so the editors below still have values.
        ' NAME takes the second list entry, which for OBRINO_PFLANZUNG is ColString("3077"), and
        ' for an unknown type is the group at -3.
        If dt.Rows.Count = 0 Then
            Dim dr As DataRow = dt.NewRow
            dr("ID") = 0
            dr("NAME") = MassnahmeTypen(1).Name
            dr("IST_AKTIVE") = True
            dt.Rows.Add(dr)
        End If
        uctObrinoName.Value = dt.Rows(0)("NAME").ToString()
        uccObrinoAktiv.ValueChecked = CBool(dt.Rows(0)("IST_AKTIVE"))

        ' A new row leaves FARBE_HAUPT as DBNull, whose text is empty, so the colour picker is
        ' cleared rather than parsed.
        If dt.Rows(0)("FARBE_HAUPT").ToString() = "" Then
            cpeObrinoFarbeHaupt.EditValue = Nothing
        Else
            cpeObrinoFarbeHaupt.EditValue = System.Drawing.ColorTranslator.FromHtml(dt.Rows(0)("FARBE_HAUPT").ToString())
        End If

        ' Unbound loading between Begin and End calls lets all nodes be added without a repaint
        ' after each one.
        tlData.BeginUpdate()
        tlData.BeginUnboundLoad()
        tlData.Nodes.Clear()

        Dim rootNode As TreeListNode = Nothing
        Dim topNode As TreeListNode = Nothing
        ' The LEFT JOIN lists every field in T_OBRINO_FELDER, even those not configured for this
        ' measure. A field counts as detail or overview only when its row number there is not
        ' NULL. Unconfigured fields default to read-only and to no mandatory, user-edit or filter
        ' flag. The label falls back to LANG, then to FELD_NAME.
        Dim data As DataTable = C_Data.Table("SELECT T_OBRINO_FELDER.ID,T_OBRINO_FELDER.TYP, CAST( CASE WHEN OBRINO_APP_KONFIG_MASSNAHME_FIELDS.ROWNUMBER_DETAIL IS NOT NULL THEN 1 ELSE 0 END  AS BIT) AS IS_DETAIL, " &
            " CAST( CASE WHEN OBRINO_APP_KONFIG_MASSNAHME_FIELDS.ROWNUMBER_OVERVIEW IS NOT NULL THEN 1 ELSE 0 END  AS BIT) AS IS_OVERVIEW , " &
            " T_OBRINO_FELDER.FELD_NAME AS FIELD, " &
            " T_OBRINO_FELDER.DATATYPE , " &
            " ISNULL(OBRINO_APP_KONFIG_MASSNAHME_FIELDS.BEZEICHNUNG , ISNULL(T_OBRINO_FELDER.LANG, T_OBRINO_FELDER.FELD_NAME) ) BEZEICHNUNG , " &
            " ISNULL(OBRINO_APP_KONFIG_MASSNAHME_FIELDS.READONLY,1)  READONLY, " &
            " ISNULL(OBRINO_APP_KONFIG_MASSNAHME_FIELDS.MANDATORY,0)  MANDATORY, " &
            " ISNULL(OBRINO_APP_KONFIG_MASSNAHME_FIELDS.USER_EDIT,0)  USER_EDIT, " &
            " ISNULL(OBRINO_APP_KONFIG_MASSNAHME_FIELDS.IST_FILTER,0)  IST_FILTER, " &
            " OBRINO_APP_KONFIG_MASSNAHME_FIELDS.DEFAULT_VALUE, " &
            " OBRINO_APP_KONFIG_MASSNAHME_FIELDS.SQL, " &
            " OBRINO_APP_KONFIG_MASSNAHME_FIELDS.ROWNUMBER_DETAIL, " &
            " OBRINO_APP_KONFIG_MASSNAHME_FIELDS.ROWNUMBER_OVERVIEW " &
            " FROM T_OBRINO_FELDER " &
            " LEFT JOIN OBRINO_APP_KONFIG_MASSNAHME_FIELDS ON  OBRINO_APP_KONFIG_MASSNAHME_FIELDS.ID_T_OBRINO_FELDER =T_OBRINO_FELDER.ID AND " &
            " OBRINO_APP_KONFIG_MASSNAHME_FIELDS.ID_OBRINO_APP_KONFIG_MASSNAHME = 0" & Id_ObrinoItem & " ORDER BY T_OBRINO_FELDER.LDNR, T_OBRINO_FELDER.ID ")

        ' One group node is built per entry in MassnahmeTypen, in list order. Its children are the
        ' fields whose TYP equals the group's tag, so a field with any other TYP is not shown at
        ' all.
        For i = 0 To MassnahmeTypen.Count - 1
            Dim [cType] As MyList = MassnahmeTypen(i)
            topNode = tlData.AppendNode(New Object() {[cType].Name}, rootNode, CheckState.Unchecked)
            topNode.Tag = [cType]
            topNode.SetValue(colID, [cType].ID)
            topNode.SetValue(colField, [cType].Name)
            Dim isDet As Boolean = False
            For Each r As DataRow In data.AsEnumerable().Where(Function(w) w.Field(Of String)("TYP") = [cType].Tag).ToList()
                ' The third argument becomes the node's Tag: a MyList that holds the field name,
                ' the field ID and the group's tag.
                Dim ftNode As TreeListNode = tlData.AppendNode(r, topNode, New MyList(r("FIELD").ToString(), CInt(r("ID").ToString()), [cType].Tag))
                ftNode.SetValue(colID, r("ID"))
                ftNode.SetValue(colDetail, r("IS_DETAIL"))
                ftNode.SetValue(colOverview, r("IS_OVERVIEW"))
                ftNode.SetValue(colField, r("FIELD").ToString())
                ftNode.SetValue(colDATATYPE, r("DATATYPE").ToString())
                ftNode.SetValue(colBEZEICHNUNG, r("BEZEICHNUNG").ToString())
                ftNode.SetValue(colDEFAULT_VALUE, r("DEFAULT_VALUE").ToString())
                ftNode.SetValue(colREADONLY, r("READONLY"))
                ftNode.SetValue(colMANDATORY, r("MANDATORY"))
                ftNode.SetValue(colUSER_EDIT, r("USER_EDIT"))
                ftNode.SetValue(colIST_FILTER, r("IST_FILTER"))
                ftNode.SetValue(colSQL, r("SQL"))
                ' isDet records whether any child is already in a list, so the group's detail box
                ' starts checked only when the group has configured fields.
                If CBool(r("IS_DETAIL")) OrElse CBool(r("IS_OVERVIEW")) Then
                    isDet = True
                End If
            Next
            ' The group's detail cell acts as its include flag: GetSqlData only saves children of
            ' groups where it is checked.
            topNode.SetValue(colDetail, isDet)
        Next
        tlData.EndUnboundLoad()
        tlData.EndUpdate()
        tlData.ExpandToLevel(0)

        ' Editors are assigned after loading. Field name and data type are locked and greyed, flag
        ' columns get check boxes, the label gets a 50-character text box and SQL gets the button
        ' editor.
        For x As Integer = 0 To tlData.Columns.Count - 1
            Dim ColName As String = tlData.Columns(x).Name
            If ColName = colField.Name OrElse ColName = colDATATYPE.Name Then
                tlData.Columns(x).OptionsColumn.AllowEdit = False
                tlData.Columns(x).OptionsColumn.ReadOnly = True
                tlData.Columns(x).AppearanceCell.BackColor = C_GridDX.ReadOnlyColor
            ElseIf ColName = colDetail.Name OrElse ColName = colOverview.Name Then
                tlData.Columns(x).ColumnEdit = getRepositoryCheck()
            ElseIf ColName = colBEZEICHNUNG.Name Then
                tlData.Columns(x).ColumnEdit = getRepositoryText(50)
            ElseIf ColName = colIST_FILTER.Name OrElse ColName = colUSER_EDIT.Name OrElse ColName = colMANDATORY.Name OrElse ColName = colREADONLY.Name Then
                tlData.Columns(x).ColumnEdit = getRepositoryCheck()
            ElseIf ColName = colSQL.Name Then
                tlData.Columns(x).ColumnEdit = getRepositoryBtn()
            End If
        Next
        ' The field panels are refreshed last, after the measure ID is known and the tree is
        ' filled.
        ucFieldDetail.RefreshData()
        ucFieldOverview.RefreshData()
    End Sub
    ''' <summary>
    ''' Writes the measure row first, then syncs its field rows. It returns True on every path shown
    ''' here.
    ''' </summary>
    Public Function SaveData()
        LanviVo.C_Layout.ExecuteFormatSQL("OBRINO_APP_KONFIG_MASSNAHME", "ID", ItemId,
        {{"ID_OBRINO_APP_KONFIG", Id_AppKonfig},
        {"TYP", ObrinoTyp},
        {"NAME", uctObrinoName},
        {"IST_AKTIVE", uccObrinoAktiv},
        {"FARBE_HAUPT", If(Not (cpeObrinoFarbeHaupt.Color.IsEmpty),
        ColorToHEX(cpeObrinoFarbeHaupt.Color), DBNull.Value)}})
        Dim lstSql As List(Of String) = GetSqlData()

        ' When no field is selected anywhere, all field rows of this measure are deleted directly,
        ' because a MERGE would need a source.
        If lstSql.Count = 0 Then
            C_Data.ExecuteSQL("DELETE FROM OBRINO_APP_KONFIG_MASSNAHME_FIELDS WHERE ID_OBRINO_APP_KONFIG_MASSNAHME=0" & ItemId)
        Else
            ' Each SELECT already carries ItemId as ID_KOPF, so the parts are only joined with
            ' UNION ALL.
            Dim stm As String = String.Join(" UNION ALL ", lstSql.ToList())
            ' The CTE T limits the target to this measure's rows. Because of that, WHEN NOT
            ' MATCHED BY Source deletes only this measure's fields that were deselected, while new
            ' fields are inserted and existing ones updated, matched on measure ID and field ID.
            C_Data.ExecuteSQL(" WITH T AS ( " &
                "SELECT " &
                " ID, " &
                " ID_OBRINO_APP_KONFIG_MASSNAHME , ID_T_OBRINO_FELDER , ROWNUMBER_DETAIL,ROWNUMBER_OVERVIEW , " &
                "  BEZEICHNUNG, READONLY, MANDATORY, USER_EDIT, IST_FILTER,DEFAULT_VALUE,  " &
                " SQL " &
                "     FROM OBRINO_APP_KONFIG_MASSNAHME_FIELDS WHERE " &
                " ID_OBRINO_APP_KONFIG_MASSNAHME=0" & ItemId & " ) " &
                " MERGE T AS target USING (" & stm & " ) AS Source " &
                "  ON (target.ID_OBRINO_APP_KONFIG_MASSNAHME = Source.ID_KOPF AND target.ID_T_OBRINO_FELDER = Source.ID  ) " &
                " WHEN NOT MATCHED BY target THEN " &
                " INSERT (ID_OBRINO_APP_KONFIG_MASSNAHME, ID_T_OBRINO_FELDER, " &
                " ROWNUMBER_DETAIL, ROWNUMBER_OVERVIEW, " &
                "  BEZEICHNUNG, READONLY, " &
                " MANDATORY, " &
                " USER_EDIT, IST_FILTER, DEFAULT_VALUE, " &
                "  SQL " &
                " ) " &
                " VALUES " &
                " ( ID_KOPF, ID, " &
                " ROWNUMBER_DETAIL, ROWNUMBER_OVERVIEW, " &
                "   BEZEICHNUNG, READONLY, " &
                "  MANDATORY, " &
                " USER_EDIT, IST_FILTER, DEFAULT_VALUE, " &
                "   SQL ) " &
                " WHEN MATCHED " &
                " THEN " &
                " UPDATE SET  target.ROWNUMBER_DETAIL = Source.ROWNUMBER_DETAIL , target.ROWNUMBER_OVERVIEW = Source.ROWNUMBER_OVERVIEW , target.BEZEICHNUNG = Source.BEZEICHNUNG , target.READONLY = Source.READONLY , target.MANDATORY = Source.MANDATORY , target.USER_EDIT = Source.USER_EDIT , target.IST_FILTER = Source.IST_FILTER , target.DEFAULT_VALUE = Source.DEFAULT_VALUE , target.SQL = Source.SQL " &
                " WHEN NOT MATCHED BY Source " &
                " THEN " &
                "  DELETE; ")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Formats the colour as "#" plus two hex digits each for red, green and blue, so pure red
    ''' becomes "#FF0000". Alpha is dropped.
    ''' </summary>
    Private Function ColorToHEX(c As Color) As String
        Try
            Return "#" + c.R.ToString("X2") + c.G.ToString("X2") + c.B.ToString("X2")
        Catch ex As Exception
            Return "NULL"
        End Try
    End Function

    Private Function GetSqlData() As List(Of String)
        ' Commits any cell still being edited, so a value typed just before saving is included.
        tlData.CloseEditor()
        tlData.ClearColumnsFilter()
        tlData.FindFilterText = ""
        ' Processes pending messages after clearing the filters, so the tree has applied those
        ' changes before its nodes are read.
        Application.DoEvents()
        Dim lstSql As New List(Of String)
        ' Only top-level nodes, which are the groups, are walked, and their direct children are
        ' the fields.
        For x As Integer = 0 To tlData.Nodes.Count - 1
            Dim node As TreeListNode = tlData.Nodes(x)
            ' A field is written only if its group's include box is checked. Fields under an
            ' unchecked group are left out and so get deleted by the MERGE.
            If CBool(node.GetValue(colDetail)) AndAlso node.HasChildren Then
                For Each cNode As TreeListNode In node.Nodes
                    Dim isDetail As Boolean = CBool(cNode.GetValue(colDetail))
                    Dim isOverview As Boolean = CBool(cNode.GetValue(colOverview))
                    ' For field 12 and ItemId 5 the row begins "SELECT 012 ID,5 ID_KOPF,".
                    lstSql.Add($"SELECT 0{cNode.GetValue(colID).ToString()} ID,{ItemId} ID_KOPF," &
                                $"{cNode.GetValue(colBEZEICHNUNG).ToString.ToSQL()} BEZEICHNUNG," &
                                $"{CBool(cNode.GetValue(colREADONLY)).ToSQL()} READONLY," &
                                $"{CBool(cNode.GetValue(colMANDATORY)).ToSQL()} MANDATORY," &
                                $"{CBool(cNode.GetValue(colUSER_EDIT)).ToSQL()} USER_EDIT," &
                                $"{CBool(cNode.GetValue(colIST_FILTER)).ToSQL()} IST_FILTER," &
                                $"{cNode.GetValue(colDEFAULT_VALUE).ToString.ToSQL()} DEFAULT_VALUE," &
                                $"{cNode.GetValue(colSQL).ToString.ToSQL()} SQL, " &
                                $"{GetSQLRownumber(CInt(cNode.GetValue(colID).ToString()), "DETAIL")}  ," &
                                $"{GetSQLRownumber(CInt(cNode.GetValue(colID).ToString()), "OVERVIEW")} ")
                Next
            End If
        Next
        Return lstSql
    End Function

    ''' <summary>
    ''' Asks the matching panel for the field's position and returns a SELECT column. For example,
    ''' position 3 in detail gives "3 ROWNUMBER_DETAIL". A -1, or any strTyp other than DETAIL or
    ''' OVERVIEW, gives "NULL ROWNUMBER_…".
    ''' </summary>
    Private Function GetSQLRownumber(FieldId As Integer, strTyp As String) As String
        Dim rowId As Integer = -1
        Select Case strTyp
            Case "DETAIL"
                rowId = ucFieldDetail.GetRownumber(FieldId)
            Case "OVERVIEW"
                rowId = ucFieldOverview.GetRownumber(FieldId)
        End Select
        Dim val As String = If(rowId = -1, "NULL", rowId)
        Return $"{val} ROWNUMBER_{strTyp}"
    End Function

#Region "Events"
    Private Sub tlData_NodeCellStyle(sender As Object, e As GetCustomNodeCellStyleEventArgs) Handles tlData.NodeCellStyle
        If e.Column.Name <> colDetail.Name AndAlso e.Column.Name <> colOverview.Name AndAlso e.Node IsNot Nothing Then
            ' Group rows are drawn bold in every column except the two check box columns.
            If CType(e.Node.Tag, MyList).ID <= 0 Then
                e.Appearance.FontStyleDelta = FontStyle.Bold
            Else
                Dim IS_DETAIL As Boolean = e.Node.GetValue(colDetail)
                Dim IS_OVERVIEW As Boolean = e.Node.GetValue(colOverview)
            End If
        End If
    End Sub

    Private Sub tlData_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles tlData.ShowingEditor
        If tlData.FocusedNode IsNot Nothing Then
            ' Editor access is decided per row, using the group marker from the tags set in
            ' RefreshData.
            If CType(tlData.FocusedNode.Tag, MyList).ID <= 0 Then
                If tlData.FocusedColumn.Name IsNot colDetail.Name Then
                    e.Cancel = True
                End If
            ElseIf tlData.FocusedColumn IsNot Nothing Then
                If tlData.FocusedColumn.Name IsNot colDetail.Name Then
                    Dim strColName As String = tlData.FocusedColumn.Name
                End If
            End If
        End If
    End Sub

    Private Sub tlData_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles tlData.CellValueChanged
        ' Changes made while the tree is not editable, such as values set during loading, are
        ' ignored here.
        If tlData.OptionsBehavior.Editable Then
            If e.Node IsNot Nothing Then
                If CType(e.Node.Tag, MyList).ID <= 0 Then
                    ' Unchecking a group clears both flags on every child and removes each child
                    ' from both panels, which keeps the tree and the panels in step.
                    If e.Column.Name = colDetail.Name AndAlso CBool(e.Value) = False AndAlso e.Node.HasChildren Then
                        For Each fChildNode As TreeListNode In e.Node.Nodes
                            Dim id As Object = fChildNode.GetValue(colID)
                            fChildNode.SetValue(colDetail, False)
                            fChildNode.SetValue(colOverview, False)
                            ucFieldDetail.RemoveField(CInt(id))
                            ucFieldOverview.RemoveField(CInt(id))
                        Next
                    End If
                Else
                    Dim OBRINO_APP_KONFIG_MASSNAHMEID As Integer = e.Node.GetValue(colID)
                    Select Case e.Column.Name
                        Case colBEZEICHNUNG.Name
                            ' A renamed label is passed to both panels, so their lists show the
                            ' new text.
                            ucFieldOverview.ChangeValue(OBRINO_APP_KONFIG_MASSNAHMEID, e.Column.FieldName, e.Value)
                            ucFieldDetail.ChangeValue(OBRINO_APP_KONFIG_MASSNAHMEID, e.Column.FieldName, e.Value)
                        Case colDetail.Name
                            If CBool(e.Value) Then
                                ucFieldDetail.AddField(OBRINO_APP_KONFIG_MASSNAHMEID, CStr(e.Node.GetValue(colBEZEICHNUNG)))
                                ' Ticking detail on a field also ticks its group's include box;
                                ' otherwise GetSqlData would skip the field on save.
                                e.Node.ParentNode?.SetValue(colDetail, True)
                            Else
                                ucFieldDetail.RemoveField(OBRINO_APP_KONFIG_MASSNAHMEID)
                            End If
                        Case colOverview.Name
                            If CBool(e.Value) Then
                                ucFieldOverview.AddField(OBRINO_APP_KONFIG_MASSNAHMEID, CStr(e.Node.GetValue(colBEZEICHNUNG)))

                                ' An overview field also sets the group's detail cell, because
                                ' that cell is the group's only include flag.
                                e.Node.ParentNode?.SetValue(colDetail, True)
                            Else
                                ucFieldOverview.RemoveField(OBRINO_APP_KONFIG_MASSNAHMEID)
                            End If
                    End Select

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' For the two check box columns the editor is closed and the value is set on the node at once,
    ''' so a toggle takes effect without leaving the cell.
    ''' </summary>
    Private Sub tlData_CellValueChanging(sender As Object, e As CellValueChangedEventArgs) Handles tlData.CellValueChanging
        Dim strColName As String = e.Column.Name
        If strColName = colDetail.Name OrElse strColName = colOverview.Name Then
            tlData.CloseEditor()
            e.Node.SetValue(e.Column, CBool(e.Value))
        End If
    End Sub

    Private Sub tlData_CustomDrawNodeCell(sender As Object, e As CustomDrawNodeCellEventArgs) Handles tlData.CustomDrawNodeCell
        If e.Node IsNot Nothing Then
            ' For group rows, default drawing is cancelled in every column except detail, data
            ' type and field, so those other cells show empty.
            If CType(e.Node.Tag, MyList).ID <= 0 Then
                Select Case e.Column.Name
                    Case colDetail.Name, colDATATYPE.Name, colField.Name
                    Case Else
                        e.Handled = True
                End Select
            End If
        End If
    End Sub

    Private Sub tlData_Btn_Click()
        If tlData.FocusedColumn IsNot Nothing Then
            If tlData.FocusedColumn.Name = colSQL.Name AndAlso tlData.FocusedNode IsNot Nothing Then
                tlData.CloseEditor()
                ' The current SQL is read after the editor is closed, so text typed into the cell
                ' is included.
                Dim sql As String = tlData.FocusedNode.GetValue(colSQL).ToString()
                Dim SqlInput As New F_OBRINO_AppConfigInput With {
                .IsReadOnly = Not (isEditMode)
                }
                ' The dialog opens read-only unless the panel is in edit mode. The node is updated
                ' only when Run returns True.
                If SqlInput.Run(tlData.FocusedColumn.Caption, tlData.FocusedNode.GetValue(colBEZEICHNUNG).ToString(), 0, sql) Then
                    ' Text that is blank after trimming is stored as DBNull, so SaveData writes it
                    ' as an empty value rather than as spaces.
                    tlData.FocusedNode.SetValue(colSQL, If(Trim(sql) <> "", sql, DBNull.Value))
                End If
                ' The dialog is created anew on each click and disposed right after it returns.
                SqlInput.Dispose()
            End If
        End If
    End Sub

#End Region
End Class
