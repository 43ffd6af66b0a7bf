' Sets up and shows the cost-object form as a modal dialog: Run stores the read-only flag,
' attaches the grid menu, loads form strings and custom actions, fills both lookups, refreshes the
' grid and restores saved layout before ShowDialog. Run returns the negation of bolReadOnly after
' the dialog closes.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports WfpLocCore
Imports DevExpress.Utils

Partial Public Class F_A_T_KLR_KOSTENTRAEGER
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcKostentraegerDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly

        Me.gvMem = New C_GridView_Menu(Me.gvKostentraeger)

        C_Loc.LoadFormStrings(Me, True)

        Dim c As New C_FormAction(Me)
        c.InitCustomActionMenu()

        ValueData()
        RefreshGrid(0)
        EnableButtons(True)

        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {Me.gcKostentraeger})

        ShowDialog()
        Run = Not bolReadOnly
    End Function

    Private Sub ValueData()
        C_Comm.uchSQL(Me.uchKLRGruppe, " SELECT T_KLR_GRUPPE.ID,T_KLR_GRUPPE.NUMMER,T_KLR_GRUPPE.LANG  FROM T_KLR_GRUPPE  INNER JOIN T_KLR_TABELLE ON T_KLR_TABELLE.ID = T_KLR_GRUPPE.ID_T_KLR_TABELLE AND T_KLR_TABELLE.TABELLE ='T_KLR_KOSTENTRAEGER' WHERE T_KLR_GRUPPE.UNZULASSIG = 0 ORDER BY T_KLR_GRUPPE.LDNR")
        ' The substitute user's ID wins whenever it is nonzero: with ID_USER_VERTRETER = 0 the
        ' logged-in user's ACLs are listed, with 5 those of user 5. Only ACLs not marked
        ' UNZULASSIG are listed.
        C_Comm.uchSQL(Me.uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID IN (SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(C_SharedData.ID_USER_VERTRETER = 0, C_SharedData.ID_User, C_SharedData.ID_USER_VERTRETER) & ")" & " ORDER BY ACL.KURZ")
    End Sub

End Class
