' Saves, copies, deletes and marks default entries for the models listed in the tlModel tree,
' writing to MODELS or MODELS_KOMBI depending on istKombiModel. Each node's Tag holds the row ID,
' and the button handlers act on the focused node. For plain models they check AllowEditModel
' first, then run their SQL, then store any stream content through SaveStreamData, and finally set
' bolModelSaved and bolChange. RefreshGrid reloads the tree and fixes the column order that the
' checkbox handlers read by index. The checkbox handlers use bolLoad as a guard so that loads and
' programmatic resets cause no database writes.
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex
Imports LanreTo

Partial Public Class F_ModelsDX
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns False only when a row exists and its IST_SCHREIBGESCHUTZT flag is true. ISNULL turns
    ''' a NULL flag into 0. The "0" prefix turns modelID 5 into "ID = 05", which is still the number
    ''' 5.
    ''' </summary>
    Private Function AllowEditModel(modelID As Integer) As Boolean
        Dim tbl As DataTable = C_Data.Table("SELECT ISNULL(IST_SCHREIBGESCHUTZT,0) IST_SCHREIBGESCHUTZT FROM MODELS WHERE ID = 0" & modelID)

        ' An empty result, such as for an ID that no longer exists, is treated as editable.
        If Not tbl.Rows.Count = 0 Then
            If CBool(tbl.Rows(0)("IST_SCHREIBGESCHUTZT")) Then
                C_MssgBox.Meldung("FE-G1-43", ucMssgBoxTyp.OKOnly)
                Return False
            End If
        End If
        tbl = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the tree from the database. When pId is nonzero, the node with that ID is selected;
    ''' otherwise the first row or the node matching IdSelected is selected.
    ''' </summary>
    Private Sub RefreshGrid(pId As Integer)
        Dim tlNodeD As TreeListNode = Nothing
        Dim tlNodeLev As TreeListNode = Nothing
        Dim dtSrc As DataTable
        If strTable = "MODELS_KOMBI" Then
            Dim strSql = "midetor_MODELS_KOMBI_REL_SEL"
            Dim params() As SqlParameter = New SqlParameter() {
                C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                C_Data.ParBindNVarCh("RELATION", 50, strRelation)
                }
            ' The combination branch uses the procedure's rows directly, so they must carry every
            ' column read in the append loop below.
            dtSrc = C_Data.Table(strSql, params)
        Else
            Dim strSql As String = "midetor_MODELS_REL_SEL"
            Dim params() As SqlParameter = New SqlParameter() {
                C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                C_Data.ParBindNVarCh("RELATION", 70, strRelation)
                }

            dtSrc = C_Data.Table(strSql, params)
            ' The procedure only supplies the permitted IDs. They are joined, for example 3 and 7
            ' into '3,7', fed to Split, and reloaded with full columns, sorted global first, then
            ' default, then by name and ID.
            Dim IDs As New ArrayList
            For i = 0 To dtSrc.Rows.Count - 1
                IDs.Add(dtSrc.Rows(i)("ID").ToString)
            Next

            dtSrc = C_Data.Table("SELECT MODELS.ID,MODELS.NAME,MODELS.ID_USERS,MODELS.GLOBAL_MODEL,MODELS.STANDART,MODELS.ID_ACL,ACL.KURZ AS ACL,MODELS.MODEL,MODELS.KU_UID,cast(0 AS bit)  IST_HAB_MAINVIEW_VISIBLE FROM MODELS LEFT JOIN ACL ON ACL.ID = MODELS.ID_ACL WHERE MODELS.ID IN (SELECT ID FROM Split('" & Join(IDs.ToArray, ",") & "') A) ORDER BY MODELS.GLOBAL_MODEL DESC,MODELS.STANDART DESC,MODELS.NAME,MODELS.ID")
        End If

        ' BeginUnboundLoad and EndUnboundLoad bracket the whole rebuild so the nodes are appended
        ' as one batch.
        tlModel.BeginUnboundLoad()
        tlModel.Show()
        tlModel.Nodes.Clear()
        For i = 0 To dtSrc.Rows.Count - 1
            Dim ku_uid As String = ""
            If IsImport() Then ku_uid = dtSrc.Rows(i)("KU_UID").ToString
            ' Column order matters: index 0 is STANDART, 1 is the global flag (DBNull gives
            ' False), and 2 is whether ID_ACL is set. The Standard checkbox handlers read these by
            ' index. tlNodeLev stays Nothing, so every node is appended at root level.
            tlNodeD = tlModel.AppendNode(New Object() {dtSrc.Rows(i)("STANDART"), Not IsDBNull(dtSrc.Rows(i)("GLOBAL_MODEL")) AndAlso CBool(dtSrc.Rows(i)("GLOBAL_MODEL")), Not IsDBNull(dtSrc.Rows(i)("ID_ACL")), dtSrc.Rows(i)("IST_HAB_MAINVIEW_VISIBLE"), dtSrc.Rows(i)("ACL"), If(istKombiModel, dtSrc.Rows(i)("VIEW_NAME").ToString, ""), If(istKombiModel, dtSrc.Rows(i)("SEL_NAME").ToString, ""), dtSrc.Rows(i)("NAME").ToString, dtSrc.Rows(i)("ID_ACL"), ku_uid}, tlNodeLev)

            tlNodeD.Tag = dtSrc.Rows(i)("ID")

            If pId = 0 Then
                ' Or evaluates both sides, so with pId = 0 both the first row and the IdSelected
                ' node can be marked selected.
                If i = 0 Or tlNodeD.Tag.ToString = IdSelected.ToString Then
                    tlNodeD.Selected = True
                End If
            Else
                If tlNodeD.Tag = pId Then
                    tlNodeD.Selected = True
                End If
            End If

        Next
        tlModel.EndUnboundLoad()
    End Sub

    Private Sub bbiClose_Click(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

    Private Sub OnDefaultFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the form's position and layout when it closes.
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub SaveStreamData(pIdModels As Integer)
        ' Nothing is written when no primary stream exists. Both streams are handed over together.
        If Me.ioStream IsNot Nothing Then
            C_DxModel.DxModelSave(Me.ioStream, Me.ioStream2, pIdModels)
        End If
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If Me.tlModel.FocusedNode Is Nothing Then Exit Sub

        Dim strSql As String = ""

        If Not istKombiModel Then
            ' The "0" prefix keeps CInt from failing on an empty Tag: "" becomes 0, and "12"
            ' becomes "012", which is 12.
            Dim id As Integer = CInt("0" & Me.tlModel.FocusedNode.Tag.ToString)
            ' The write-protection check runs before the confirmation prompt, so a protected model
            ' never reaches the question.
            If Not AllowEditModel(id) Then Exit Sub
        End If

        If C_MssgBox.Meldung("SI-GL-26{'" & Me.tlModel.FocusedNode("NAME") & "'}", ucMssgBoxTyp.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        If istKombiModel Then
            strSql = $"UPDATE MODELS_KOMBI SET ID_MODELS_VIEW = {IdModelView}, ID_MODELS_SEL = {IdModelSelected}, ID_USERS_ANDERUNG ={C_SharedData.ID_User}, DATUM_ANDERUNG = GETDATE() WHERE ID = {Me.tlModel.FocusedNode.Tag}"
        Else
            ' Abschlag, Import and Bririvo-config models store NULL in MODEL. Other models store
            ' strModels, with single quotes doubled so the text stays inside the SQL literal.
            strSql = "UPDATE MODELS SET MODEL = " & IIf(IsAbschlag() Or IsImport() Or IsBririvoAppKonfig(), "NULL", "'" & strModels.Replace("'", "''") & "'") & " ,DATUM_ANDERUNG = GETDATE()" & " ,ID_USERS_ANDERUNG =" & C_SharedData.ID_User & " WHERE ID = " & Me.tlModel.FocusedNode.Tag

            If IsAbschlag() Then
                ' These detail saves run before the UPDATE below executes.
                SaveAbschlagModel(Me.tlModel.FocusedNode.Tag)
            ElseIf IsImport() Then
                SaveImportModel(Me.tlModel.FocusedNode.Tag)
            Else
                ' Grid relations, HAB_LOS and models carrying a stream may be saved empty. Any
                ' other empty model is refused before anything is written.
                If Not IsHABGrid() AndAlso Not IsWarenGrid() AndAlso Not IsQuasatorGrid() AndAlso strModels = "" AndAlso ioStream Is Nothing AndAlso strRelation <> "HAB_LOS" Then
                    C_MssgBox.ucMssgBox("Modell ist leer.$", ucMssgBoxTyp.OKOnly)
                    Exit Sub
                End If
            End If

        End If

        C_Data.ExecuteSQL(strSql)
        ' For combinations, stream data is stored under the view model's ID, not the combination
        ' row's ID.
        SaveStreamData(IIf(istKombiModel, IdModelView, Me.tlModel.FocusedNode.Tag))
        If istKombiModel Then
            ' Only combinations reload the grid, because their row shows names taken from the
            ' referenced models.
            RefreshGrid(Me.tlModel.FocusedNode.Tag)
        End If

        bolModelSaved = True
        bolChange = True

    End Sub
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If Me.tlModel.FocusedNode Is Nothing Then Exit Sub
        If istKombiModel Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
                Dim strSql = "midetor_MODELS_KOMBI_DEL"
                Dim params() As SqlParameter = New SqlParameter() {
                    C_Data.ParBindInt32("ID", CInt(Me.tlModel.FocusedNode.Tag))
                }
                ' Combinations are deleted by the procedure without the write-protection or
                ' reference checks used for plain models.
                C_Data.Table(strSql, params)
                Me.tlModel.Nodes.Remove(Me.tlModel.FocusedNode)
                ' EnableButtons receives whichever node the tree focuses after the removal.
                EnableButtons(Me.tlModel.FocusedNode)
            End If
        Else
            Dim id As Integer = CInt("0" & Me.tlModel.FocusedNode.Tag.ToString)
            If AllowEditModel(id) Then

                'Prüfen ob das Modell als Kombinationsmodell verwendet wird:
                Dim dt As DataTable = C_Data.Table(" SELECT MODELS_KOMBI.NAME FROM MODELS_KOMBI WHERE ID_MODELS_VIEW =0" & CInt(Me.tlModel.FocusedNode.Tag) & "  OR ID_MODELS_SEL =0" & CInt(Me.tlModel.FocusedNode.Tag))

                Dim messg As String = ""
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' Builds a comma list such as "A, B" of the combinations referencing this
                    ' model for the error message.
                    messg = messg & IIf(messg = "", "", ", ") & dt.Rows(i)("NAME").ToString
                Next
                If messg <> "" Then
                    C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & "Modell gehört zum Kombinationsmodell (" & messg & ")}", ucMssgBoxTyp.OKOnly)
                    Exit Sub
                End If
                dt = Nothing

                If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then

                    If Not IsBririvoAppKonfig() AndAlso IsCockpit() Then
                        ' Cockpit rows pointing at the model are removed before the model itself.
                        C_Data.ExecuteSQL("DELETE FROM MODELS_COCKPIT WHERE ID_MODELS=0" & Me.tlModel.FocusedNode.Tag)
                    End If
                    C_Data.ExecuteSQL("midetor_MODELS_DEL", New SqlParameter() {C_Data.ParBindInt32("ID", Me.tlModel.FocusedNode.Tag)})

                    Me.tlModel.Nodes.Remove(Me.tlModel.FocusedNode)
                    EnableButtons(Me.tlModel.FocusedNode)
                End If

            End If
        End If
    End Sub
    Private Sub bbiSpeichernUnter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernUnter.ItemClick
        Dim strInput As String = ""
        Dim F_InputBox As New F_InputBox

        ' Asks again until a name of at most 40 characters is given. Cancel or an empty name
        ' leaves the method, disposing the dialog on that path too.
        Do
            If Not F_InputBox.Run("",
                    ColString("221") & ":",
                    strInput, "") OrElse strInput = "" Then
                F_InputBox.Dispose()
                Exit Sub
            End If

            If Len(strInput) > 40 Then
                C_MssgBox.Meldung("IN-GL-39{40}", ucMssgBoxTyp.Info_OK)
            Else
                Exit Do
            End If
        Loop

        F_InputBox.Dispose()

        For i As Integer = 0 To Me.tlModel.Nodes.Count - 1
            ' Duplicates are checked case-insensitively, only against names currently loaded in
            ' the tree.
            If CStr(Me.tlModel.Nodes(i)("NAME")).ToUpper = strInput.ToUpper Then
                C_MssgBox.Meldung("FE-GL-57", ucMssgBoxTyp.OKOnly)
                Exit Sub
            End If
        Next

        Dim IdModel As Integer
        Dim strView As String = ""
        Dim strSel As String = ""
        Dim isNewModelGlobal As Boolean = False

        If istKombiModel Then
            Dim strSql = "midetor_MODELS_KOMBI_INS"
            Dim params() As SqlParameter = New SqlParameter() {
                C_Data.ParBindInt32("ID_MODELS_VIEW", IdModelView),
                C_Data.ParBindInt32("ID_MODELS_SEL", IdModelSelected),
                C_Data.ParBindNVarCh("ModelName", 40, strInput),
                C_Data.ParBindNVarCh("Relation", 30, strRelation),
                C_Data.ParBindInt32("ID_User", C_SharedData.ID_User)
            }
            Dim dt As DataTable = C_Data.Table(strSql, params)
            ' The insert procedure returns the new combination ID in the first column of the first
            ' row.
            IdModel = dt.Rows(0)(0)
            ' The names of the referenced view and selection models are fetched only to fill the
            ' new node's display columns.
            strView = C_Data.Table("SELECT MODELS.NAME  FROM MODELS WHERE ID =0" & IdModelView).Rows(0)(0)
            strSel = C_Data.Table("SELECT MODELS.NAME  FROM MODELS WHERE ID =0" & IdModelSelected).Rows(0)(0)
        Else
            ' Same empty-model rule as in save, extended to Abschlag, Import and Bririvo-config
            ' models, which are always allowed.
            If Not IsAbschlag() AndAlso Not IsImport() AndAlso Not IsBririvoAppKonfig() AndAlso Not IsHABGrid() AndAlso Not IsWarenGrid() AndAlso Not IsQuasatorGrid() AndAlso strModels = "" AndAlso ioStream Is Nothing AndAlso strRelation <> "HAB_LOS" Then
                C_MssgBox.ucMssgBox("Modell Felder sind leer.$", ucMssgBoxTyp.OKOnly)
                Exit Sub
            End If

            ' The new row is always created as non-default, non-global and without ACL. IdModel is
            ' used afterwards as the new row's ID.
            LanviVo.C_Layout.ExecuteFormatSQL("MODELS", "ID", IdModel, New Object(,) {
                {"MODEL", strModels},
                {"STANDART", 0},
                {"NAME", strInput},
                {"RELATION", strRelation},
                {"ID_USERS", C_SharedData.ID_User},
                {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                {"GLOBAL_MODEL", 0},
                {"ID_ACL", DBNull.Value}
            })

            If IsAbschlag() Then
                SaveAbschlagModel(IdModel)
            End If
            If IsImport() Then
                SaveImportModel(IdModel)
            End If

            ' Relations beginning with CURSOR_HAB_, FOLGE_FELDER_HAB_ or HAB_LOS are made global
            ' at once. For example, Left("CURSOR_HAB_X", 11) = "CURSOR_HAB_" matches.
            If Strings.Left(strRelation, 11) = "CURSOR_HAB_" Or Strings.Left(strRelation, 17) = "FOLGE_FELDER_HAB_" Or Strings.Left(strRelation, 7) = "HAB_LOS" Then
                isNewModelGlobal = True
                C_Data.ExecuteSQL("UPDATE " & strTable & " SET GLOBAL_MODEL = 1 WHERE ID = " & IdModel)
            End If

        End If

        SaveStreamData(IIf(istKombiModel, IdModelView, IdModel))

        Dim tlNode As TreeListNode = Nothing
        ' The values follow the column order set in RefreshGrid, so the new node appears without
        ' reloading the tree.
        Dim nodeE As TreeListNode = Me.tlModel.AppendNode(New Object() {False, isNewModelGlobal, False, False, DBNull.Value, strView, strSel, strInput, DBNull.Value, ""}, tlNode)
        nodeE.Tag = IdModel
        nodeE.Selected = True

        EnableButtons(Me.tlModel.FocusedNode)
        bolModelSaved = True
        bolChange = True
    End Sub


    Private Sub riceChkStandard_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles riceChkStandard.EditValueChanging
        If bolLoad Then Exit Sub
        If sender.parent Is Nothing Then Exit Sub
        If sender.parent.FocusedNode Is Nothing Then Exit Sub

        If Not istKombiModel Then
            ' Cancels the change for write-protected models. The string "0" & tag is converted to
            ' Integer implicitly.
            e.Cancel = Not AllowEditModel("0" & sender.parent.focusednode.tag)
        End If

    End Sub
    Private Sub riceChkStandard_CheckedChanged(sender As Object, e As EventArgs) Handles riceChkStandard.CheckedChanged
        If bolLoad Then Exit Sub

        ' Column 1 is the global flag of the focused node.
        Dim bol As Boolean = sender.parent.focusednode.item(1)
        Dim strID_ACL As String = sender.parent.focusednode.item("ID_ACL").ToString

        ' The change is allowed only when saving models is permitted and the node has no ACL, or
        ' is a sublevel model with no ACL or the user's own ACL. Global nodes additionally require
        ' istGlobalModel. Otherwise the checkbox is flipped back under bolLoad so this handler
        ' does not run its writes again.
        If (((strID_ACL = "") Or (istSublevelesModel And ((strID_ACL = "") Or (strID_ACL = C_SharedData.ID_ACL.ToString)))) And istSpeichernModelle) And (Not bol Or (istGlobalModel And istSpeichernModelle)) Then
            'nop
        Else
            bolLoad = True
            sender.checked = Not sender.checked
            bolLoad = False
            Exit Sub
        End If

        If Not istKombiModel AndAlso Not AllowEditModel("0" & sender.parent.focusednode.tag) Then Exit Sub
        If sender.checked Then
            ' Setting a default clears the other defaults in the same group: global nodes among
            ' global ones, nodes with the same ID_ACL, or root nodes with neither flag. For
            ' example, checking root node B while root node A is default sets B to 1 and A to 0.
            For i As Integer = 0 To tlModel.Nodes.Count - 1

                '             aktuelle Node   soll bearbeitet wereden       Node ist Standart
                Dim bolSetStandart As Boolean = True

                If bol Then '               Global
                    bolSetStandart = Me.tlModel.Nodes(i).Item(1)

                ElseIf strID_ACL <> "" Then '         Nicht Global Level
                    bolSetStandart = (strID_ACL = Me.tlModel.Nodes(i)("ID_ACL").ToString)

                Else ' Fall Root
                    bolSetStandart = Me.tlModel.Nodes(i).Item(1) = False And Me.tlModel.Nodes(i).Item(2) = False

                End If

                If bolSetStandart Then
                    If Me.tlModel.Nodes(i).Tag = sender.parent.focusednode.tag Then
                        Me.tlModel.Nodes(i).Item(0) = True
                        ' Only the new default gets the change date and user stamp. Nodes being
                        ' cleared only get STANDART = 0.
                        C_Data.ExecuteSQL($"UPDATE {strTable} SET STANDART = 1 , DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = {C_SharedData.ID_User}  WHERE ID = {Me.tlModel.Nodes(i).Tag}")
                    ElseIf Me.tlModel.Nodes(i).Item(0) Then
                        Me.tlModel.Nodes(i).Item(0) = False
                        C_Data.ExecuteSQL($"UPDATE {strTable} SET STANDART = 0 WHERE ID = {Me.tlModel.Nodes(i).Tag}")
                    End If
                End If
            Next

        Else
            ' Unchecking clears just the focused node, leaving its group with no default.
            C_Data.ExecuteSQL($"UPDATE {strTable} SET STANDART = 0,  DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = {C_SharedData.ID_User}  WHERE ID = {sender.parent.focusednode.tag}")
        End If

        bolChange = True
    End Sub
    ''' <summary>
    ''' One handler guards the Global, SubLevel and IST_HAB checkboxes with the same
    ''' write-protection check.
    ''' </summary>
    Private Sub riceChkGlobal_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles riceChkGlobal.EditValueChanging, riceSubLevel.EditValueChanging, riceIST_HAB.EditValueChanging
        If bolLoad Then Exit Sub
        If sender.parent Is Nothing Then Exit Sub
        If sender.parent.FocusedNode Is Nothing Then Exit Sub

        If Not istKombiModel Then
            e.Cancel = Not AllowEditModel("0" & sender.parent.focusednode.tag)
        End If

    End Sub

End Class
