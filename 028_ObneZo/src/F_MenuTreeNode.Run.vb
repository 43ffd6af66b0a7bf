' Opens a modal dialog for editing a menu tree node and hands the edited values back to the
' caller. Run stores the caller's action, tags and node in form fields, then prepares the form: it
' loads the form's strings, fills the parameter list and module lookup, refreshes, restores the
' form's position and shows the dialog. After the dialog closes, the caller's values are
' overwritten only when bolChange is set. The module lookup's data comes from SQL built out of the
' module list.
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking2010
Imports MidetorLocCore
Imports CalneRio
Imports LanviVo
Imports CalbeTra

Partial Public Class F_MenuTreeNode
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMenuDx As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' Returns bolChange. The caller's name and tags keep their old values unless it is set.
    ''' </summary>
    Public Function Run(pAction As String, ByRef pGroupTagByRef As String, ByRef pNodeTagByRef As String, pNode As TreeListNode, ByRef pNameByRef As String) As Boolean
        strAction = pAction
        strGroupTag = pGroupTagByRef
        strNodeTag = pNodeTagByRef
        tlNode = pNode
        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        ValueData()
        RefreshData()
        EnableButtons(True)
        C_Position.LoadFormDX(Me)
        Me.ShowDialog()
        If bolChange Then
            pNameByRef = uctName.Value
            pGroupTagByRef = strGroupTag
            pNode = tlNode
            pNodeTagByRef = strNodeTag
        End If
        Return bolChange
    End Function

    Private Sub ValueData()
        cmbParameters.Properties.Items.Clear()
        ' Each item pairs a display text with the token stored as its value; -1 means no image.
        cmbParameters.Properties.Items.Add("Aktuelle ACL ID$", "&al", -1)
        cmbParameters.Properties.Items.Add("Aktueller Benutzer ID$", "&user", -1)
        cmbParameters.Properties.Items.Add("ID", "&id", -1)
        cmbParameters.Properties.Items.Add("DB Verbindung$", "&conn", -1)
        cmbParameters.Properties.Items.Add("Ini-Dateipfad$", "&ini", -1)
        cmbParameters.Properties.Items.Add("App-Startpfad", "&apppath", -1)
        cmbParameters.Properties.Items.Add("AddOn ID", "&idaddon", -1)
        cmbParameters.Properties.Items.Add("Schreibgeschützt$", "&readonly", -1)
        cmbParameters.Properties.Items.Add("Aktion Löschen ", "&is_delete", -1)
        cmbParameters.Properties.Items.Add("Aktion Neu$", "&is_new", -1)

        C_Comm.uchSQL(uchModuleForm, Modul_ValueDataSource_SQL())

    End Sub
    Private Function Modul_ValueDataSource_SQL() As String
        Dim strSQL As String = ""
        Dim pFormList As List(Of MyList) = C_Module.getModuleList()
        For i = 0 To pFormList.Count - 1
            ' Single quotes are doubled for SQL. For modules A and B this gives "SELECT 'A' ID
            ' UNION ALL SELECT 'B' ID".
            strSQL &= If(strSQL = "", "", " UNION ALL ") & " SELECT '" & Replace(pFormList(i).Name, "'", "''") & "' ID "
        Next
        ' With no modules, an empty string is returned.
        If strSQL <> "" Then
            ' The LEFT JOINs keep modules with no form-level control row. ISNULL prefers the
            ' custom German string over the fixed one.
            strSQL = " SELECT M.ID, M.ID as [KURZ], " &
            " ISNULL(STRINGS.STRING_CUST_DE,STRINGS.STRING_FIX_DE) [LANG] " &
            " FROM ( " & strSQL & " ) M " &
            " LEFT JOIN CONTROLS ON CONTROLS.FORM_NAME = M.ID AND  CONTROLS.CONTROL IS NULL  " &
            " LEFT JOIN STRINGS ON STRINGS.ID = CONTROLS.ID_STRINGS"
        End If
        Return strSQL

    End Function

End Class
