' Lets a user pick, overwrite, soft-delete or create rows of T_ZUSTEXTE in a flat tree list,
' filtered by a caller-supplied flag column, a text slot (1 or 2), an address category and
' ownership or ACL rules. Run stores its arguments in form fields, calls RefreshData to load the
' list and then shows the form modally. After the dialog closes, Run writes the focused row's ID
' back through the ByRef argument. The save handlers write the caller's rich-text bytes through
' SaveRTF, and they and the delete handler set bolChange, which Run returns outside help mode. In
' help mode (RunHelp) no rich text is passed, so SaveRTF never writes anything.
Imports DorlaVex.C_Data
Imports LanviVo
Imports LanviVo.C_Position
Imports WfpLocCore
Imports WfpLocCore.C_Loc
Imports LanviVo.C_MssgBox
Imports LanviVo.C_SharedData
Imports LanreTo
Imports LanreTo.C_AppSettings
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports WfpNGgen.C_Selection
Imports ValvaLia
Imports Microsoft.Data.SqlClient

Partial Public Class F_ZusTexte
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcModelDx As DevExpress.XtraBars.BarAndDockingController

#Region "CustomMenu"

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Sets help mode before delegating, so Run makes the list read-only, hides the actions group
    ''' and shows the select button; Nothing is passed as rich text.
    ''' </summary>
    Public Function RunHelp(ByRef pIdT_ZustexteByRef As String, pZustextIndex As Integer, pIdAdrKategorie As Integer,
                            pSqlIstColumn As String) As Boolean

        isHelpForm = True
        Return Run(pIdT_ZustexteByRef, Nothing, pZustextIndex, pIdAdrKategorie, pSqlIstColumn)

    End Function

    ''' <summary>
    ''' Delegates with address category 0, so SaveRTF adds no category link and the query keeps only
    ''' rows that have no category link or are linked to category 0.
    ''' </summary>
    Public Function Run(ByRef pIdT_ZustexteByRef As String, pRichText As Byte(), pZustextIndex As Integer,
                        pSqlIstColumn As String) As Boolean
        Return Run(pIdT_ZustexteByRef, pRichText, pZustextIndex, 0, pSqlIstColumn)
    End Function

    Public Function Run(ByRef pIdT_ZustexteByRef As String, pRichText As Byte(), pZustextIndex As Integer,
                        pIdAdrKategorie As Integer, pSqlIstColumn As String) As Boolean

        sqlIstColumn = pSqlIstColumn
        Id_T_Zustexte = pIdT_ZustexteByRef
        richText = pRichText
        ' Slot numbers above 2 collapse to 1, e.g. 3 becomes 1; 0 or negatives pass through and
        ' are then treated as slot 2 by the query.
        zustextIndex = If(pZustextIndex > 2, 1, pZustextIndex)
        Id_T_KatAdr1 = pIdAdrKategorie
        ' Loads localized strings by ID; RefreshData and the save-as prompt read entries from
        ' ColString by these same keys.
        ColString = C_Loc.LoadColString(0, "217,220,221,739,3171,2641,3194", "")

        C_Loc.LoadFormStrings(Me, True)
        Dim frmFarben As New C_FormAction(Me)
        frmFarben.InitCustomActionMenu()

        tlSchablone.OptionsBehavior.Editable = Not isHelpForm

        rpgAktionen.Visible = Not isHelpForm
        bbiAuswahl.Visibility = If(isHelpForm, BarItemVisibility.Always, BarItemVisibility.Never)

        ' These settings must be read before RefreshData, which uses istGlobalModel to lock the
        ' global column.
        istGlobalModel = C_AppSettings.GetAppSettings(Of Boolean)("GLOBAL_MODEL")
        istSublevelesModel = C_AppSettings.GetAppSettings(Of Boolean)("SUBLEVELS_MODELL")

        istSpeichernModelle = True

        RefreshData()

        LoadFormDX(Me)

        bolLoad = False
        ShowDialog()
        ' The tag holds the row ID, so the caller receives the focused row's ID, or "0" when the
        ' list is empty.
        If tlSchablone.FocusedNode IsNot Nothing Then
            pIdT_ZustexteByRef = CType(tlSchablone.FocusedNode.Tag, String)
        Else
            pIdT_ZustexteByRef = CStr(0)
        End If

        If isHelpForm Then
            ' In help mode the result is True only when bolAuswahl is set and a node is focused;
            ' otherwise it reports whether anything was saved or deleted.
            Run = bolAuswahl And tlSchablone.FocusedNode IsNot Nothing
        Else
            Run = bolChange
        End If

    End Function

#End Region

#Region "Procedures"

    Private Sub RefreshData()
        tlSchablone.ClearNodes()

        ' Columns 0 to 4 get short captions with localized tooltips; column 5 carries ID_ACL but
        ' stays hidden.
        tlSchablone.Columns(0).Caption = "S"
        tlSchablone.Columns(0).ToolTip = CStr(ColString.Item("217"))
        tlSchablone.Columns(1).Caption = "G"
        tlSchablone.Columns(1).ToolTip = CStr(ColString.Item("3194"))
        tlSchablone.Columns(1).OptionsColumn.ReadOnly = Not istGlobalModel
        tlSchablone.Columns(2).Caption = "L"
        tlSchablone.Columns(2).ToolTip = CStr(ColString.Item("2641"))
        tlSchablone.Columns(3).Caption = CStr(ColString.Item("2641"))
        tlSchablone.Columns(4).Caption = CStr(ColString.Item("3171"))

        tlSchablone.Columns(5).Visible = False
        tlSchablone.Columns(5).OptionsColumn.ShowInCustomizationForm = False

        ' Keeps rows not marked UNZULASSIG, with the caller's flag column set and the chosen slot
        ' flag set. They must be either unlinked or linked to the given category, and either
        ' without an ACL and global or owned by the current user, or match the ACL condition with
        ' its first five characters cut by Mid. Category-linked rows sort first, then ACL rows,
        ' then LDNR and KURZ.
        Dim TableModell As DataTable = Table(" SELECT " &
                                             "T_ZUSTEXTE.ID," &
                                             " T_ZUSTEXTE.STANDART, " &
                                             " T_ZUSTEXTE.GLOBAL_MODEL " &
                                             " ,CONVERT( BIT,CASE WHEN TSP_ZUSTEXTE_KAT_ADR.ID IS NULL THEN 0 ELSE 1 END) CHECK_KAT_ADRESS " &
                                             " ,CONVERT( BIT,CASE WHEN T_ZUSTEXTE.ID_ACL IS NULL THEN 0 ELSE 1 END) CHECK_ACL  " &
                                             " ,ACL.KURZ ACL_KURZ  " &
                                             " ,T_ZUSTEXTE.KURZ" &
                                             " ,T_ZUSTEXTE.ID_ACL" &
                                             " FROM T_ZUSTEXTE " &
                                             " LEFT JOIN TSP_ZUSTEXTE_KAT_ADR ON TSP_ZUSTEXTE_KAT_ADR.ID_T_ZUSTEXTE = T_ZUSTEXTE.ID" &
                                             " LEFT JOIN ACL ON ACL.ID = T_ZUSTEXTE.ID_ACL " &
                                             " WHERE ISNULL(T_ZUSTEXTE.UNZULASSIG,0) = 0 AND ISNULL(" &
                                             sqlIstColumn &
                                             ",0) =1  AND " &
                                             If(zustextIndex = 1, " ISNULL(T_ZUSTEXTE.FUR_ZUSTEXT_1,0) = 1 ",
                                                " ISNULL(T_ZUSTEXTE.FUR_ZUSTEXT_2,0) = 1 ") &
                                             " And (TSP_ZUSTEXTE_KAT_ADR.ID IS NULL OR TSP_ZUSTEXTE_KAT_ADR.ID_T_KAT_ADRESS = " &
                                             CStr(Id_T_KatAdr1) & ") " &
                                             " AND ((T_ZUSTEXTE.ID_ACL IS NULL AND (T_ZUSTEXTE.GLOBAL_MODEL = 1 OR T_ZUSTEXTE.ID_USERS = " &
                                             CStr(ID_User) & ")) OR ( " &
                                             Mid(ACL("T_ZUSTEXTE", ID_ACL), 6) & "))  ORDER BY (CASE WHEN TSP_ZUSTEXTE_KAT_ADR.ID IS NOT NULL THEN 3 WHEN T_ZUSTEXTE.ID_ACL IS NOT NULL THEN 2 ELSE 1 END) DESC, T_ZUSTEXTE.LDNR, T_ZUSTEXTE.KURZ")

        tlSchablone.BeginUnboundLoad()
        tlSchablone.Show()

        tlSchablone.Nodes.Clear()

        Dim treeNode As TreeListNode = Nothing
        Dim treeNodeParent As TreeListNode = Nothing

        For intRecNr As Integer = 0 To TableModell.Rows.Count - 1
            ' Values follow the column order 0 to 5; CHECK_KAT_ADRESS is read but not shown. A
            ' Nothing parent appends every row at root level.
            treeNode = tlSchablone.AppendNode(New Object() {CBool(TableModell.Rows(intRecNr).Item("STANDART")),
                                                            CBool(TableModell.Rows(intRecNr).Item("GLOBAL_MODEL")),
                                                            CBool(TableModell.Rows(intRecNr).Item("CHECK_ACL")),
                                                            TableModell.Rows(intRecNr).Item("ACL_KURZ").ToString(),
                                                            TableModell.Rows(intRecNr)("KURZ").ToString(),
                                                            TableModell.Rows(intRecNr)("ID_ACL")},
                                                            treeNodeParent)
            treeNode.Tag = TableModell.Rows(intRecNr).Item("ID")
            ' The first row is always selected, and so is the row whose ID equals the ID passed in
            ' by the caller.
            If intRecNr = 0 Or treeNode.Tag.ToString() = Id_T_Zustexte Then treeNode.Selected = True
        Next intRecNr

        tlSchablone.EndUnboundLoad()

        ' Only disables the buttons; a later non-empty reload does not re-enable them here.
        If tlSchablone.Nodes.Count = 0 Then
            bbiLoschen.Enabled = False
            bbiSpeichern.Enabled = False
        End If

    End Sub

    Private Sub bbiClose_Click(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    Private Sub OnDefaultFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveFormDX(Me)
    End Sub

    Private Sub SaveRTF(ID As Integer, bolNew As Boolean)

        ' Without rich text nothing is written, which covers help mode.
        If richText IsNot Nothing Then

            ' Builds extra SET clauses; e.g. column X, a new row and slot 2 give "X=1,
            ' FUR_ZUSTEXT_2 = 1," before ZUSTEXT_RICH. Slot 0 adds no slot flag.
            Dim textIst As String = IIf(sqlIstColumn = "", "", sqlIstColumn & "=1,")
            If bolNew Then
                If Id_T_KatAdr1 > 0 Then Table("INSERT INTO TSP_ZUSTEXTE_KAT_ADR (ID_T_ZUSTEXTE,ID_T_KAT_ADRESS) VALUES (" & CStr(ID) & "," & CStr(Id_T_KatAdr1) & ")")
                If zustextIndex = 1 Then textIst = textIst & " FUR_ZUSTEXT_1 = 1,"
                If zustextIndex = 2 Then textIst = textIst & " FUR_ZUSTEXT_2 = 1,"
            End If

            ' The rich text goes in as a varbinary parameter, while IDs and the user are
            ' concatenated into the statement.
            ExecuteSQL("UPDATE T_ZUSTEXTE " &
                       " SET " &
                       " DATUM_ANDERUNG = GETDATE(), " &
                       " ID_USERS_ANDERUNG = " & CStr(ID_User) & ", " & textIst &
                       " ZUSTEXT_RICH = @p_value WHERE ID = " & CStr(ID), ParBindVarBinary("@p_value", richText))
        End If

    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        If tlSchablone.FocusedNode Is Nothing Then Exit Sub
        ' Asks the user to confirm overwriting the focused entry, quoting its KURZ, before its
        ' content is replaced.
        If Meldung("SI-GL-26{'" & tlSchablone.FocusedNode.Item("KURZ") & "'}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then Exit Sub

        SaveRTF(CInt(tlSchablone.FocusedNode.Tag), False)
        bolChange = True

    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick

        If tlSchablone.FocusedNode Is Nothing Then Exit Sub

        If Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then Exit Sub

        Try
            ' The tag is appended after a literal 0, so tag 15 gives "ID=015", which SQL Server
            ' reads as 15. Setting UNZULASSIG hides the row from RefreshData instead of removing
            ' it.
            ExecuteSQL("UPDATE T_ZUSTEXTE SET UNZULASSIG = 1 , ID_USERS_ANDERUNG = " & CStr(ID_User) & ",DATUM_ANDERUNG =GETDATE()" & " WHERE ID=0" & tlSchablone.FocusedNode.Tag)
        Catch ex As Exception
            ' On failure the node stays in the list and bolChange is not set.
            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OKOnly, "", "")
            Exit Sub
        End Try

        tlSchablone.Nodes.Remove(tlSchablone.FocusedNode)

        bbiLoschen.Enabled = tlSchablone.Nodes.Count <> 0
        bbiSpeichern.Enabled = tlSchablone.Nodes.Count <> 0
        bolChange = True

    End Sub

    Private Sub bbiSpeichernUnter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernUnter.ItemClick

        Dim strSchabloneName As String = ""
        Dim F_InputBox As New F_InputBox

        Do

            ' Cancelling or leaving the name empty ends the command; a name over 40 characters,
            ' the size of the KURZ parameter, is rejected and the prompt repeats.
            If Not F_InputBox.Run("", CStr(ColString.Item("3171")) & ":", strSchabloneName, "") OrElse
               strSchabloneName = "" Then
                F_InputBox.Dispose()
                Exit Sub
            End If

            If Not Len(strSchabloneName) > 40 Then Exit Do

            Meldung("IN-GL-39{40}", ucMssgBoxTyp.OK, "", "")

        Loop

        F_InputBox.Dispose()

        ' When UniqueKurz returns True for the name, an error is shown and no row is created.
        If UniqueKurz(0, strSchabloneName) Then
            Meldung("FE-G1-45", ucMssgBoxTyp.OKOnly, "", "")
            Exit Sub
        End If

        ' The new ID is the current maximum plus one, e.g. 41 becomes 42, or 1 for an empty table.
        Dim intNewId As Integer = CInt(Table(" SELECT " &
                                             " CASE WHEN " &
                                             " MAX(T_ZUSTEXTE.ID) IS NULL THEN 1 ELSE MAX(T_ZUSTEXTE.ID)+1 END AS NEW_ID " &
                                             " FROM T_ZUSTEXTE ").Rows(0).Item(0))

        Dim bindParAll As SqlParameter() = New SqlParameter() {
            ParBindInt32("ID", intNewId),
            ParBindNVarCh("KURZ", 40, strSchabloneName),
            ParBindInt32("ID_USERS", ID_User)
        }

        ' The stored procedure creates the row with ID, name and user; SaveRTF then adds the
        ' category link, flags and content because bolNew is True.
        Table("wfp_T_ZUSTEXTE_INS", bindParAll)

        SaveRTF(intNewId, True)

        Dim treeNode As TreeListNode = Nothing, treeNodeParent As TreeListNode = Nothing
        treeNode = tlSchablone.AppendNode(New Object() {strSchabloneName}, treeNodeParent)
        treeNode.Tag = intNewId
        treeNode.Selected = True

        bbiLoschen.Enabled = tlSchablone.Nodes.Count <> 0
        bbiSpeichern.Enabled = tlSchablone.Nodes.Count <> 0
        bolChange = True

        ' Reloads from the database, clearing all nodes, so the node appended above is replaced by
        ' the query result, which also applies the flag and slot filters.
        RefreshData()

    End Sub


    Private Sub riceChkGlobal_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles riGlobal.EditValueChanging
    End Sub

#End Region

End Class
