Imports Microsoft.Data.SqlClient
Imports DorlaVex

''' <summary>
''' The session user's rights on a node of the main tree (its TREEVIEW key). Two tables decide
''' together, as the rights forms of the main program write them:
''' ACL_TREEVIEW holds read/write per organisation level (LESEN_0..4, SCHREIBEN_0..4); the level is
''' that of the user's central ACL, the highest n whose ID_ACL_n is filled (none: no rights).
''' USERS_TREEVIEW holds read/write per user (LESEN, SCHREIBEN). The substitute's represented user
''' counts when one is set. Without a row the forms' defaults apply: read yes, write no, and
''' no rights at all for LOSVORGABE (and, per user, the cockpit nodes).
''' An empty key names no node (an address opened without its category): it makes nothing read-only.
''' </summary>
Public Class C_Rights

    Public Shared Function IsNodeVisible(ByVal pNode As String) As Boolean
        Return NodeRight(pNode, False)
    End Function

    Public Shared Function IsNodeReadOnly(ByVal pNode As String) As Boolean
        Return pNode <> "" AndAlso Not (NodeRight(pNode, False) AndAlso NodeRight(pNode, True))
    End Function

    Private Shared Function NodeRight(ByVal pNode As String, ByVal pWrite As Boolean) As Boolean
        Dim lIdUser As Integer = IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER)
        Dim lLevel As Integer = AclLevel(lIdUser)
        If lLevel < 0 Then Return False

        Dim lKind As String = If(pWrite, "SCHREIBEN", "LESEN")
        Dim lAclRight As Boolean
        Dim dt As DataTable = C_Data.Table("SELECT " & lKind & "_" & lLevel & " AS RIGHT_ FROM ACL_TREEVIEW WHERE TREEVIEW = @TREEVIEW",
                                           {C_Data.ParBindNVarCh("TREEVIEW", 100, pNode)})
        If dt.Rows.Count > 0 Then
            lAclRight = IsSet(dt.Rows(0)("RIGHT_"))
        Else
            lAclRight = Not pWrite AndAlso pNode <> "LOSVORGABE"
        End If
        If Not lAclRight Then Return False

        dt = C_Data.Table("SELECT " & lKind & " AS RIGHT_ FROM USERS_TREEVIEW WHERE ID_USERS = @ID_USERS AND TREEVIEW = @TREEVIEW",
                          {C_Data.ParBindInt32("ID_USERS", lIdUser), C_Data.ParBindNVarCh("TREEVIEW", 100, pNode)})
        If dt.Rows.Count > 0 Then Return IsSet(dt.Rows(0)("RIGHT_"))
        Return Not pWrite AndAlso Not (pNode = "LOSVORGABE" OrElse Mid(pNode, 1, 8) = "COCKPIT_" OrElse pNode = "GR_COCKPIT")
    End Function

    Private Shared Function IsSet(ByVal pValue As Object) As Boolean
        Return Not IsDBNull(pValue) AndAlso CBool(pValue)
    End Function

    Private Shared Function AclLevel(ByVal pIdUser As Integer) As Integer
        Dim dt As DataTable = C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID IN (SELECT ID_ACL_ZENTRALE FROM USERS WHERE ID = @ID_USERS)",
                                           {C_Data.ParBindInt32("ID_USERS", pIdUser)})
        If dt.Rows.Count = 0 Then Return -1
        For n As Integer = 4 To 0 Step -1
            If Not IsDBNull(dt.Rows(0)("ID_ACL_" & n)) Then Return n
        Next
        Return -1
    End Function

End Class
