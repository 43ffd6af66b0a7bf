' Lets the user pick users from a searchable tile list, with an optional ACL button that adds
' users chosen in a separate dialog. SetUsers binds a list to the grid, and that list's IsSelected
' flags are the only selection state: clicks, the Space key and SelectUsers write to them, while
' SelectedUserIds and SelectedCount read them. Each tile gets an HTML template cached per distinct
' generated markup. SelectionChanged is raised after these writes so a host can update itself, and
' search matches only the name column.
Imports System.ComponentModel
Imports DevExpress.Utils.Html
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.XtraMessageBox
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Tile

''' <summary>
''' Benutzer-Auswahl mit Suche für MessageNG-Dialoge basierend auf TileView.
''' </summary>
Public Class ucMessageNGUserPicker
    Inherits XtraUserControl

    ''' <summary>
    ''' Raised by SetUsers, by each toggle from click or Space, and by SelectUsers when at least one
    ''' user was added. It carries no data, so handlers read SelectedUserIds or SelectedCount.
    ''' </summary>
    Public Event SelectionChanged(sender As Object)

    ''' <summary>
    ''' Bound data source and sole holder of the selection flags. SetUsers replaces it and never
    ''' leaves it Nothing.
    ''' </summary>
    Private _users As New List(Of MessageNGUserItem)
    ''' <summary>
    ''' Chooses which search markup ApplySearchTemplate builds. It starts True to match the
    ''' DefaultValue attribute on ShowAclButton.
    ''' </summary>
    Private _showAclButton As Boolean = True
    ''' <summary>
    ''' Tile templates keyed by the exact generated HTML, so users producing identical markup share
    ''' one HtmlTemplate. Entries are never removed while the control lives.
    ''' </summary>
    Private ReadOnly _templates As New Dictionary(Of String, HtmlTemplate)

    Public Sub New()
        InitializeComponent()

        ' Builds the search panel with the initial flag value, so the ACL variant is shown until
        ' the property is changed.
        ApplySearchTemplate()

        ' The panel and the tile view use the same image set, so image names used in either markup
        ' resolve.
        searchPanel.HtmlImages = C_MessageNGTemplates.Images
        tvMain.HtmlImages = C_MessageNGTemplates.Images

        ' Base tile template with the same CSS as the per-row templates that
        ' tvMain_CustomItemTemplate assigns.
        C_MessageNGTemplates.Apply(
            tvMain.TileHtmlTemplate, "<div class='user'></div>",
            ".user {" & vbCrLf &
            "    height: 44px;" & vbCrLf &
            "    background-color: @Window;" & vbCrLf &
            "    color: @WindowText;" & vbCrLf &
            "    display: flex;" & vbCrLf &
            "    flex-direction: row;" & vbCrLf &
            "    align-items: center;" & vbCrLf &
            "    padding: 0 16px 0 12px;" & vbCrLf &
            "    border-bottom: solid 1px @WindowText/0.06;" & vbCrLf &
            "}" & vbCrLf &
            ".avatar-container { width: 32px; height: 32px; min-width: 32px; margin-right: 12px; }" & vbCrLf &
            ".avatar { width: 32px; height: 32px; border-radius: 16px; border: 1px solid @WindowText/0.1; }" & vbCrLf &
            ".initials {" & vbCrLf &
            "    width: 32px; height: 32px;" & vbCrLf &
            "    border-radius: 16px;" & vbCrLf &
            "    color: #FFFFFF;" & vbCrLf &
            "    font-size: 12px;" & vbCrLf &
            "    font-weight: bold;" & vbCrLf &
            "    display: flex; justify-content: center; align-items: center;" & vbCrLf &
            "}" & vbCrLf &
            ".name { flex-grow: 1; font-size: 13px; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }" & vbCrLf &
            ".selected .name { font-weight: bold; }" & vbCrLf &
            ".check {" & vbCrLf &
            "    width: 18px; height: 18px; min-width: 18px;" & vbCrLf &
            "    border-radius: 10px;" & vbCrLf &
            "    border: solid 1px @WindowText/0.35;" & vbCrLf &
            "    display: flex; justify-content: center; align-items: center;" & vbCrLf &
            "}" & vbCrLf &
            ".on { background-color: @Highlight; border-color: @Highlight; }" & vbCrLf &
            ".checkImg { width: 14px; height: 14px; }" & vbCrLf &
            ".locked { opacity: 0.6; }" & vbCrLf &
            ":root:hover .user { background-color: @HotTrackedColor/0.4; }")

        gcMain.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.True
        searchPanel.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.True
    End Sub

    <DefaultValue(True)>
    Public Property ShowAclButton As Boolean
        Get
            Return _showAclButton
        End Get
        Set(value As Boolean)
            ' Setting the current value again returns early and does not rebuild the panel
            ' template.
            If _showAclButton = value Then Exit Property

            _showAclButton = value
            ApplySearchTemplate()
        End Set
    End Property

    Private Sub ApplySearchTemplate()
        ' The fallback markup has only the search icon and input, so without the ACL variant no
        ' element can raise the btnAcl click handled in searchPanel_ElementMouseClick.
        Dim l_html As String = If(_showAclButton,
            C_MessageNGTemplates.SEARCH_ACL_HTML,
            "<div class='panel'>" & vbCrLf &
            "    <img src='search' class='searchButton'/>" & vbCrLf &
            "    <input name='searchControl' class='searchInput'/>" & vbCrLf &
            "</div>")
        C_MessageNGTemplates.Apply(searchPanel.HtmlTemplate, l_html,
           ".panel {" & vbCrLf &
           "    height: 48px;" & vbCrLf &
           "    background-color: @Window;" & vbCrLf &
           "    color: @WindowText;" & vbCrLf &
           "    display: flex;" & vbCrLf &
           "    padding: 0 16px;" & vbCrLf &
           "    align-items: center;" & vbCrLf &
           "    margin-bottom: 1px;" & vbCrLf &
           "    box-shadow: 0px 1px 0px @WindowText/0.1;" & vbCrLf &
           "}" & vbCrLf &
           ".searchInput { flex-grow: 1; }" & vbCrLf &
           ".searchButton {" & vbCrLf &
           "    width: 20px; height: 20px; min-width: 20px;" & vbCrLf &
           "    opacity: 0.5;" & vbCrLf &
           "    margin-right: 12px;" & vbCrLf &
           "}" & vbCrLf &
           ".addButton { width: 20px; height: 20px; min-width: 20px; padding: 6px; margin-left: 8px; opacity: 0.6; }" & vbCrLf &
           ".addButton:hover { border-radius: 4px; background-color: @Control; opacity: 1; }")
    End Sub

    ''' <summary>
    ''' The list is stored and bound as passed, not copied, so the flags set by this control are
    ''' visible in the caller's items. Nothing becomes an empty list, so the queries below never run
    ''' on a null list.
    ''' </summary>
    Public Sub SetUsers(pUsers As List(Of MessageNGUserItem))
        _users = If(pUsers, New List(Of MessageNGUserItem))
        gcMain.DataSource = _users
        tvMain.RefreshData()
        ' Raised even when nothing is selected, so listeners recompute their state for the new
        ' list.
        RaiseEvent SelectionChanged(Me)
    End Sub

    Public ReadOnly Property SelectedUserIds As List(Of Integer)
        Get
            ' IDs come back in list order. The result is an empty list when nothing is selected.
            Return _users.Where(Function(x) x.IsSelected).Select(Function(x) x.UserId).ToList()
        End Get
    End Property

    Public ReadOnly Property SelectedCount As Integer
        Get
            Return _users.Where(Function(x) x.IsSelected).Count()
        End Get
    End Property

    ''' <summary>
    ''' Only adds to the selection and never clears it, returning the number of users newly
    ''' selected. Example: users 1 (selected), 2 (locked) and 3 with ids {1, 2, 3, 3, 9} give a
    ''' count of 1, because only user 3 changes. The HashSet drops the duplicate 3, and 9 matches no
    ''' user.
    ''' </summary>
    Public Function SelectUsers(pUserIds As IEnumerable(Of Integer)) As Integer
        Dim l_ids As New HashSet(Of Integer)(pUserIds)
        Dim l_count = 0
        For Each l_user In _users.Where(Function(x) Not x.IsSelected AndAlso Not x.IsLocked AndAlso l_ids.Contains(x.UserId))
            l_user.IsSelected = True
            l_count += 1
        Next

        ' A call that changes nothing neither repaints nor raises the event.
        If l_count > 0 Then
            tvMain.RefreshData()
            RaiseEvent SelectionChanged(Me)
        End If
        Return l_count
    End Function

    Private Sub tvMain_CustomItemTemplate(sender As Object, e As TileViewCustomItemTemplateEventArgs) Handles tvMain.CustomItemTemplate
        ' Handles without a MessageNGUserItem row keep the view's default template.
        Dim l_user = TryCast(tvMain.GetRow(e.RowHandle), MessageNGUserItem)
        If l_user Is Nothing Then Return

        Dim l_html = C_MessageNGTemplates.GetUserPickHtml(l_user)
        Dim l_template As HtmlTemplate = Nothing
        ' A markup string seen before reuses its cached template. A new string builds one template
        ' and stores it under that string.
        If Not _templates.TryGetValue(l_html, l_template) Then
            l_template = New HtmlTemplate()
            l_template.Set(l_html,
                           ".user {" & vbCrLf &
                           "    height: 44px;" & vbCrLf &
                           "    background-color: @Window;" & vbCrLf &
                           "    color: @WindowText;" & vbCrLf &
                           "    display: flex;" & vbCrLf &
                           "    flex-direction: row;" & vbCrLf &
                           "    align-items: center;" & vbCrLf &
                           "    padding: 0 16px 0 12px;" & vbCrLf &
                           "    border-bottom: solid 1px @WindowText/0.06;" & vbCrLf &
                           "}" & vbCrLf &
                           ".avatar-container { width: 32px; height: 32px; min-width: 32px; margin-right: 12px; }" & vbCrLf &
                           ".avatar { width: 32px; height: 32px; border-radius: 16px; border: 1px solid @WindowText/0.1; }" & vbCrLf &
                           ".initials {" & vbCrLf &
                           "    width: 32px; height: 32px;" & vbCrLf &
                           "    border-radius: 16px;" & vbCrLf &
                           "    color: #FFFFFF;" & vbCrLf &
                           "    font-size: 12px;" & vbCrLf &
                           "    font-weight: bold;" & vbCrLf &
                           "    display: flex; justify-content: center; align-items: center;" & vbCrLf &
                           "}" & vbCrLf &
                           ".name { flex-grow: 1; font-size: 13px; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }" & vbCrLf &
                           ".selected .name { font-weight: bold; }" & vbCrLf &
                           ".check {" & vbCrLf &
                           "    width: 18px; height: 18px; min-width: 18px;" & vbCrLf &
                           "    border-radius: 10px;" & vbCrLf &
                           "    border: solid 1px @WindowText/0.35;" & vbCrLf &
                           "    display: flex; justify-content: center; align-items: center;" & vbCrLf &
                           "}" & vbCrLf &
                           ".on { background-color: @Highlight; border-color: @Highlight; }" & vbCrLf &
                           ".checkImg { width: 14px; height: 14px; }" & vbCrLf &
                           ".locked { opacity: 0.6; }" & vbCrLf &
                           ":root:hover .user { background-color: @HotTrackedColor/0.4; }")
            _templates(l_html) = l_template
        End If

        e.HtmlTemplate = l_template
    End Sub

    Private Sub tvMain_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles tvMain.ItemClick
        Dim l_user = TryCast(tvMain.GetRow(e.Item.RowHandle), MessageNGUserItem)
        ' Locked users cannot be toggled, which matches SelectUsers skipping them.
        If l_user Is Nothing OrElse l_user.IsLocked Then Return

        l_user.IsSelected = Not l_user.IsSelected
        ' Repaints only the clicked row, so its template is re-evaluated from the new flag.
        tvMain.RefreshRow(e.Item.RowHandle)
        RaiseEvent SelectionChanged(Me)
    End Sub

    Private Sub tvMain_KeyDown(sender As Object, e As KeyEventArgs) Handles tvMain.KeyDown
        ' Other keys are left to the view's own handling.
        If e.KeyCode <> Keys.Space Then Return

        Dim l_user = TryCast(tvMain.GetFocusedRow(), MessageNGUserItem)
        If l_user Is Nothing OrElse l_user.IsLocked Then Return

        l_user.IsSelected = Not l_user.IsSelected
        tvMain.RefreshRow(tvMain.FocusedRowHandle)
        ' Marks Space as consumed after a toggle. When no row is focused or the row is locked, the
        ' key is left unhandled.
        e.Handled = True
        RaiseEvent SelectionChanged(Me)
    End Sub

    Private Sub searchControl_QueryIsSearchColumn(sender As Object, e As QueryIsSearchColumnEventArgs) Handles searchControl.QueryIsSearchColumn
        ' Search ignores every column except the name column.
        e.IsSearchColumn = (e.FieldName = colName.FieldName)
    End Sub

    Private Sub gcMain_Resize(sender As Object, e As EventArgs) Handles gcMain.Resize
        ' Tile width follows the grid's client width minus a vertical scrollbar width, and tile
        ' height is kept. Example: 400 px client width and a 17 px scrollbar give 383 px tiles.
        Dim l_newWidth = gcMain.ClientSize.Width - SystemInformation.VerticalScrollBarWidth
        ' Results of 100 px or less are ignored, and the previous tile size stays.
        If l_newWidth <= 100 Then Return

        tvMain.OptionsTiles.ItemSize = New Drawing.Size(l_newWidth, tvMain.OptionsTiles.ItemSize.Height)
    End Sub

    Private Sub searchPanel_ElementMouseClick(sender As Object, e As DxHtmlElementMouseEventArgs) Handles searchPanel.ElementMouseClick
        ' Clicks on any other panel element, such as the search icon, do nothing here.
        If e.ElementId <> "btnAcl" Then Return

        SelectFromAcl()
    End Sub

    Private Sub SelectFromAcl()
        ' The dialog runs with the containing form as argument. A Nothing or empty result leaves
        ' the selection untouched.
        Dim l_users = F_MessageNGAclSelect.RunSelect(FindForm())
        If l_users Is Nothing OrElse l_users.Count = 0 Then Return

        ' The IDs go through SelectUsers, so locked, already selected or unknown users are
        ' skipped, and the event fires only if something was added.
        SelectUsers(C_MessageNG.GetAclUserIds(l_users))
    End Sub

End Class
