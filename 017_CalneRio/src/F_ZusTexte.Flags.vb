' Handles the actions on the list of additional texts: picking one in selection mode, renaming it,
' and toggling its default, global and access-level flags. Each change is written to T_ZUSTEXTE at
' once, together with the changing user and date, and sets bolChange, which Run returns outside
' selection mode. Whenever the code itself changes a check cell it sets bolLoad, so the
' CheckedChanged handlers exit instead of acting again.
Imports DorlaVex.C_Data
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports LanviVo.C_SharedData
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraBars

Partial Public Class F_ZusTexte
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Selection mode: confirms the focused text; Run hands its ID back.
    ''' </summary>
    Private Sub bbiAuswahl_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        If tlSchablone.FocusedNode Is Nothing Then Exit Sub
        ' In selection mode Run returns True only when this flag is set and a node is focused.
        bolAuswahl = True
        Me.Close()
    End Sub

    Private Sub bbiRename_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiRename.ItemClick
        If tlSchablone.FocusedNode Is Nothing Then Exit Sub

        Dim strSchabloneName As String = tlSchablone.FocusedNode.Item("KURZ").ToString
        Dim F_InputBox As New F_InputBox
        Do
            If Not F_InputBox.Run("", CStr(ColString.Item("3171")) & ":", strSchabloneName, "") OrElse
               strSchabloneName = "" Then
                F_InputBox.Dispose()
                Exit Sub
            End If
            ' Names over 40 characters ask again, as in Speichern unter.
            If Not Len(strSchabloneName) > 40 Then Exit Do
            Meldung("IN-GL-39{40}", ucMssgBoxTyp.OK, "", "")
        Loop
        F_InputBox.Dispose()

        Dim intID As Integer = CInt(tlSchablone.FocusedNode.Tag)
        ' The text's own ID is excluded from the check, so keeping the current name passes; True
        ' means another text already has the name.
        If UniqueKurz(intID, strSchabloneName) Then
            Meldung("FE-G1-45", ucMssgBoxTyp.OKOnly, "", "")
            Exit Sub
        End If

        ExecuteSQL("UPDATE T_ZUSTEXTE SET KURZ = @KURZ, DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @ID_USER WHERE ID = @ID",
                   {ParBindNVarCh("KURZ", 40, strSchabloneName), ParBindInt32("ID_USER", ID_User), ParBindInt32("ID", intID)})

        ' RefreshData marks the node whose tag matches Id_T_Zustexte, so the renamed text stays
        ' selected.
        Id_T_Zustexte = CStr(intID)
        bolChange = True
        RefreshData()
    End Sub

    ''' <summary>
    ''' Only one default per scope: global texts among global ones, texts of one access level among
    ''' that level, the rest among themselves. Without the rights the checkbox is flipped back.
    ''' </summary>
    Private Sub riSTANDART_CheckedChanged(sender As Object, e As EventArgs) Handles riSTANDART.CheckedChanged
        If bolLoad Then Exit Sub
        Dim node As TreeListNode = tlSchablone.FocusedNode
        If node Is Nothing Then Exit Sub

        Dim bolGlobal As Boolean = CBool(node.Item("GLOBAL_MODEL"))
        Dim strID_ACL As String = node.Item("ID_ACL").ToString
        ' The change needs saving rights and a text with no access level or, with sublevels on,
        ' the user's own level; a global text also needs GLOBAL_MODEL. Otherwise the click is
        ' undone.
        If Not (((strID_ACL = "") Or (istSublevelesModel And strID_ACL = ID_ACL.ToString)) And istSpeichernModelle) Or
           (bolGlobal And Not istGlobalModel) Then
            FlipBack(sender)
            Exit Sub
        End If

        ' Checking clears the default of every other text in the same scope; unchecking only
        ' writes False for this text.
        If sender.checked Then
            ' Only top-level nodes are walked, and RefreshData appends every node without a
            ' parent.
            For Each other As TreeListNode In tlSchablone.Nodes
                If other Is node OrElse Not CBool(other.Item("STANDART")) Then Continue For
                Dim bolSameScope As Boolean
                If bolGlobal Then
                    bolSameScope = CBool(other.Item("GLOBAL_MODEL"))
                ElseIf strID_ACL <> "" Then
                    bolSameScope = (strID_ACL = other.Item("ID_ACL").ToString)
                Else
                    ' For a text that is neither global nor has an access level, the scope is the
                    ' other non-global texts without one.
                    bolSameScope = Not CBool(other.Item("GLOBAL_MODEL")) And Not CBool(other.Item("CHECK_ACL"))
                End If
                If bolSameScope Then
                    bolLoad = True
                    other.Item("STANDART") = False
                    bolLoad = False
                    SetFlag("STANDART", CInt(other.Tag), False)
                End If
            Next
        End If
        SetFlag("STANDART", CInt(node.Tag), CBool(sender.checked))
        bolChange = True
    End Sub

    Private Sub riGlobal_CheckedChanged(sender As Object, e As EventArgs) Handles riGlobal.CheckedChanged
        If bolLoad Then Exit Sub
        If tlSchablone.FocusedNode Is Nothing Then Exit Sub

        ' Toggling global needs both the global setting and saving rights.
        If Not (istGlobalModel And istSpeichernModelle) Then
            FlipBack(sender)
            Exit Sub
        End If
        SetFlag("GLOBAL_MODEL", CInt(tlSchablone.FocusedNode.Tag), CBool(sender.checked))
        bolChange = True
    End Sub

    ''' <summary>
    ''' Checked gives the text the user's access level, unchecked takes it away again.
    ''' </summary>
    Private Sub riCheckACL_CheckedChanged(sender As Object, e As EventArgs) Handles riCheckACL.CheckedChanged
        If bolLoad Then Exit Sub
        Dim node As TreeListNode = tlSchablone.FocusedNode
        If node Is Nothing Then Exit Sub

        If Not (istSublevelesModel And istSpeichernModelle) Then
            FlipBack(sender)
            Exit Sub
        End If

        Dim bolChecked As Boolean = CBool(sender.checked)
        ' ExecuteSQL sends an Int32 zero as NULL, so unchecking clears the level.
        ExecuteSQL("UPDATE T_ZUSTEXTE SET ID_ACL = @ID_ACL, DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @ID_USER WHERE ID = @ID",
                   {ParBindInt32("ID_ACL", If(bolChecked, ID_ACL, 0)), ParBindInt32("ID_USER", ID_User), ParBindInt32("ID", node.Tag)})

        Dim strAclKurz As String = ""
        If bolChecked Then
            ' With no matching ACL row, the column shows an empty name.
            Dim dtACL As DataTable = Table("SELECT KURZ FROM ACL WHERE ID = @ID", {ParBindInt32("ID", ID_ACL)})
            If dtACL.Rows.Count > 0 Then strAclKurz = dtACL.Rows(0)(0).ToString
        End If
        bolLoad = True
        node.Item("ACL_KURZ") = strAclKurz
        node.Item("ID_ACL") = If(bolChecked, CObj(ID_ACL), DBNull.Value)
        bolLoad = False
        bolChange = True
    End Sub

    Private Sub SetFlag(pColumn As String, pID As Integer, pValue As Boolean)
        ' The column name is concatenated into the statement; the callers here pass only STANDART
        ' or GLOBAL_MODEL.
        ExecuteSQL("UPDATE T_ZUSTEXTE SET " & pColumn & " = @VALUE, DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @ID_USER WHERE ID = @ID",
                   {ParBindBit("VALUE", pValue), ParBindInt32("ID_USER", ID_User), ParBindInt32("ID", pID)})
    End Sub

    ''' <summary>
    ''' bolLoad makes the re-entrant CheckedChanged from the flip exit at once.
    ''' </summary>
    Private Sub FlipBack(sender As Object)
        bolLoad = True
        sender.checked = Not sender.checked
        bolLoad = False
    End Sub

    ''' <summary>Written for the build: True when another text (ID other than pID) already has the name pKurz.</summary>
    Private Function UniqueKurz(pID As Integer, pKurz As String) As Boolean
        ' Rows marked UNZULASSIG count too, so a deleted text's name stays taken. With pID 0, as
        ' in Speichern unter, every row is compared.
        Return CInt(Table("SELECT COUNT(*) FROM T_ZUSTEXTE WHERE KURZ = @KURZ AND ID <> @ID",
                          ParBindNVarCh("KURZ", 40, pKurz), ParBindInt32("ID", pID)).Rows(0).Item(0)) > 0
    End Function

End Class
