' Lets the user write one message to every user reached by a set of ACL ids, sent either as
' separate messages or as a new group chat. SetSelection stores the ids and the group flag, loads
' the recipient list and calls UpdateView. UpdateView rebuilds the toolbar HTML and shows either
' the recipient chip grid or an empty panel. Sending asks for confirmation and sends under a wait
' cursor. It then keeps a "sent" HTML for the empty panel and raises Sent.
Imports DevExpress.Utils.Html
Imports DevExpress.XtraGrid.Views.Tile
Imports LanviVo
Imports ValvaLia

Public Class ucMessageNGRundCompose
    ''' <summary>
    ''' pCount is the number returned by the send call, which is never zero when raised;
    ''' pIdGroupChat holds the new group id only for group sends and stays 0 otherwise.
    ''' </summary>
    Public Event Sent(ByVal sender As Object, ByVal pCount As Integer, ByVal pIdGroupChat As Integer)

    ''' <summary>
    ''' Base tile markup for the recipient view; CustomItemTemplate replaces it per row with
    ''' recipient-specific HTML that uses the same style.
    ''' </summary>
    Private Const RECIPIENTS_CHIP_HTML As String = "<div class='chip'></div>"

    ''' <summary>
    ''' The @ names are theme colors, so the chips follow the active skin; a "/0.08" suffix adds
    ''' transparency to that color.
    ''' </summary>
    Private Const RECIPIENTS_STYLE As String =
        ".chip {" & vbCrLf &
        "    height: 32px;" & vbCrLf &
        "    margin: 4px;" & vbCrLf &
        "    padding: 0 12px 0 4px;" & vbCrLf &
        "    border-radius: 16px;" & vbCrLf &
        "    background-color: @Window;" & vbCrLf &
        "    border: solid 1px @WindowText/0.08;" & vbCrLf &
        "    color: @WindowText;" & vbCrLf &
        "    display: flex; flex-direction: row; align-items: center;" & vbCrLf &
        "}" & vbCrLf &
        ".avatar { width: 24px; height: 24px; min-width: 24px; border-radius: 12px; margin-right: 8px; }" & vbCrLf &
        ".initials {" & vbCrLf &
        "    width: 24px; height: 24px; min-width: 24px;" & vbCrLf &
        "    border-radius: 12px;" & vbCrLf &
        "    margin-right: 8px;" & vbCrLf &
        "    color: #FFFFFF;" & vbCrLf &
        "    font-size: 10px;" & vbCrLf &
        "    font-weight: bold;" & vbCrLf &
        "    display: flex; justify-content: center; align-items: center;" & vbCrLf &
        "}" & vbCrLf &
        ".name { font-size: 12px; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }"

    ''' <summary>
    ''' Paired with the markup from GetRundToolbarHtml, which is rebuilt on every UpdateView so the
    ''' count and group mode stay current.
    ''' </summary>
    Private Const TOOLBAR_STYLE As String =
        ".toolBar {" & vbCrLf &
        "    height: 48px;" & vbCrLf &
        "    background-color: @Window;" & vbCrLf &
        "    color: @WindowText;" & vbCrLf &
        "    display: flex;" & vbCrLf &
        "    align-items: center;" & vbCrLf &
        "    padding: 0px 8px 0px 16px;" & vbCrLf &
        "    margin-bottom: 1px;" & vbCrLf &
        "    box-shadow: 0px 1px 0px @WindowText/0.1;" & vbCrLf &
        "}" & vbCrLf &
        ".avatar { width: 32px; height: 32px; min-width: 32px; border-radius: 16px; margin-right: 12px; }" & vbCrLf &
        ".initials {" & vbCrLf &
        "    width: 32px; height: 32px; min-width: 32px;" & vbCrLf &
        "    border-radius: 16px;" & vbCrLf &
        "    margin-right: 12px;" & vbCrLf &
        "    color: #FFFFFF;" & vbCrLf &
        "    font-size: 12px;" & vbCrLf &
        "    font-weight: bold;" & vbCrLf &
        "    display: flex; justify-content: center; align-items: center;" & vbCrLf &
        "}" & vbCrLf &
        ".title { flex-grow: 1; display: flex; flex-direction: column; }" & vbCrLf &
        ".contactTitle { flex-shrink: 1; display: flex; flex-direction: column; overflow-x: hidden; }" & vbCrLf &
        ".contactName {" & vbCrLf &
        "    font-weight: bold;" & vbCrLf &
        "    font-size: 16px;" & vbCrLf &
        "    overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap;" & vbCrLf &
        "}" & vbCrLf &
        ".sub { color: @DisabledText; font-size: 11px; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }" & vbCrLf &
        ".spacer { flex-grow: 1; }" & vbCrLf &
        ".userButtons { display: flex; align-items: center; margin-left: 12px; padding-left: 8px; border-left: solid 1px @WindowText/0.1; }" & vbCrLf &
        ".buttonPanel { display: flex; align-items: center; padding-left: 4px; }" & vbCrLf &
        ".button { width: 20px; height: 20px; min-width: 20px; margin-right: 4px; padding: 8px; opacity: 0.5; }" & vbCrLf &
        ".button:hover { border-radius: 4px; background-color: @Control; opacity: 1; }" & vbCrLf &
        ".button:disabled { opacity: 0.25; }" & vbCrLf &
        ".rund { background-color: @Highlight; }" & vbCrLf &
        ".rundIcon { width: 18px; height: 18px; }"

    ''' <summary>
    ''' Shared by both the default empty text and the post-send confirmation, since either one can
    ''' fill the empty panel.
    ''' </summary>
    Private Const RUND_EMPTY_STYLE As String =
        ".noMessages {" & vbCrLf &
        "    width: 100%;" & vbCrLf &
        "    height: 100%;" & vbCrLf &
        "    color: @DisabledText;" & vbCrLf &
        "    display: flex;" & vbCrLf &
        "    flex-direction: column;" & vbCrLf &
        "    align-items: center;" & vbCrLf &
        "    justify-content: center;" & vbCrLf &
        "    font-size: 12px;" & vbCrLf &
        "    line-height: 18px;" & vbCrLf &
        "}" & vbCrLf &
        ".header { color: @ControlText; font-size: 14px; }"

    Public Sub New()
        InitializeComponent()
        toolbarPanel.HtmlImages = C_MessageNGTemplates.Images
        tvRecipients.HtmlImages = C_MessageNGTemplates.Images
        C_MessageNGTemplates.Apply(tvRecipients.TileHtmlTemplate, RECIPIENTS_CHIP_HTML, RECIPIENTS_STYLE)

        toolbarPanel.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.True
        gcRecipients.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.True
        emptyPanel.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.True

        ' Drop is enabled on both the grid and the empty panel because UpdateView shows only one
        ' of them at a time.
        ucTyping.EnableDrop(gcRecipients, emptyPanel)

        ' Recipients start empty and _sentHtml is Nothing, so the first view shows the empty panel
        ' with RUND_EMPTY_HTML.
        UpdateView()
    End Sub

    ''' <summary>
    ''' The {0} placeholder in these prompts is filled with the number of loaded recipients.
    ''' </summary>
    Private _txtSendConfirm As String = "Nachricht an {0} Empfänger senden?$"
    Private _txtSendGroupConfirm As String = "Neue Gruppe mit {0} Empfängern erstellen und Nachricht senden?$"
    Private _txtNoRecipients As String = "Bitte links eine oder mehrere ACL auswählen$"

    ''' <summary>
    ''' Passed unchanged to the send calls; the recipient list below is only used for display,
    ''' counting and the empty check.
    ''' </summary>
    Private _aclIds As List(Of Integer) = New List(Of Integer)()
    Private _asGroup As Boolean
    Private _recipients As List(Of MessageNGUserItem) = New List(Of MessageNGUserItem)()
    ''' <summary>
    ''' Nothing means the empty panel shows the default text; otherwise it shows the confirmation of
    ''' the last send.
    ''' </summary>
    Private _sentHtml As String
    ''' <summary>
    ''' Keyed by the full recipient HTML, so rows that render identically share one template instead
    ''' of building a new one on each repaint.
    ''' </summary>
    Private ReadOnly _templates As Dictionary(Of String, HtmlTemplate) = New Dictionary(Of String, HtmlTemplate)()

    Public Sub SetSelection(ByVal pAclIds As List(Of Integer), ByVal pAsGroup As Boolean)
        ' A Nothing argument is turned into an empty list so later calls always get a list.
        _aclIds = If(pAclIds, New List(Of Integer)())
        _asGroup = pAsGroup
        _recipients = C_MessageNG.LoadRundRecipients(_aclIds)
        ' The sent notice is cleared only when the new selection has recipients. Selecting nothing
        ' after sending to 5 users keeps the "sent" text visible.
        If _recipients.Count > 0 Then _sentHtml = Nothing
        UpdateView()
    End Sub

    Public Sub FocusEditor()
        ucTyping.FocusEditor()
    End Sub

    Private Sub UpdateView()
        C_MessageNGTemplates.Apply(toolbarPanel.HtmlTemplate, C_MessageNGTemplates.GetRundToolbarHtml(_recipients.Count, _asGroup), TOOLBAR_STYLE)

        Dim hasRecipients = _recipients.Count > 0
        ' The data source is reassigned and then refreshed so the tile view redraws even if it
        ' already held this list.
        gcRecipients.DataSource = _recipients
        tvRecipients.RefreshData()
        gcRecipients.Visible = hasRecipients
        emptyPanel.Visible = Not hasRecipients

        ' Only the visible empty panel is re-rendered; the grid needs no template change here.
        If Not hasRecipients Then C_MessageNGTemplates.Apply(emptyPanel.HtmlTemplate, If(_sentHtml, C_MessageNGTemplates.RUND_EMPTY_HTML), RUND_EMPTY_STYLE)
    End Sub

    Private Sub tvRecipients_CustomItemTemplate(ByVal sender As Object, ByVal e As TileViewCustomItemTemplateEventArgs) Handles tvRecipients.CustomItemTemplate
        Dim user = TryCast(tvRecipients.GetRow(e.RowHandle), MessageNGUserItem)
        If user Is Nothing Then Return
        Dim html = C_MessageNGTemplates.GetRecipientHtml(user)
        Dim template As HtmlTemplate = Nothing
        ' A cache miss builds and stores the template; a hit reuses it, so each distinct HTML
        ' string is parsed once.
        If Not _templates.TryGetValue(html, template) Then
            template = New HtmlTemplate()
            template.Set(html, RECIPIENTS_STYLE)
            _templates(html) = template
        End If
        e.HtmlTemplate = template
    End Sub

    Private Sub ucTyping_SendRequested(ByVal sender As Object) Handles ucTyping.SendRequested
        If _recipients.Count = 0 Then
            C_MssgBox.ucMssgBox(_txtNoRecipients, ucMssgBoxTyp.Information, "", "")
            Return
        End If

        ' For a group send to 3 recipients, this picks the group prompt and yields "Neue Gruppe
        ' mit 3 Empfängern …". The count shown is the loaded list size, while the send itself
        ' works from _aclIds.
        Dim confirm = String.Format(If(_asGroup, _txtSendGroupConfirm, _txtSendConfirm), _recipients.Count)
        If C_MssgBox.ucMssgBox(confirm, ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then Return

        Dim errMsg As String = ""
        Dim newGroupId As Integer
        Dim count As Integer
        ' The Finally closes the wait cursor even when a send call throws.
        WaitCursor.Show(FindForm())
        Try
            If _asGroup Then
                count = C_MessageNG.SendRundnachrichtAsGroup(_aclIds, ucTyping.MessageText, ucTyping.Files, newGroupId, errMsg)
            Else
                count = C_MessageNG.SendRundnachricht(_aclIds, ucTyping.MessageText, ucTyping.Files, errMsg)
            End If
        Finally
            WaitCursor.Close()
        End Try
        ' A zero count is treated as failure. The error box appears only if the send filled
        ' errMsg, and the editor keeps its text so the user can retry.
        If count = 0 Then
            If errMsg <> "" Then C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & errMsg & "}", ucMssgBoxTyp.Critical, "", "")
            Return
        End If
        ucTyping.Clear()
        ' The confirmation is stored but not shown here; it appears once a later UpdateView runs
        ' with an empty recipient list.
        _sentHtml = C_MessageNGTemplates.GetRundSentHtml(count, _asGroup)
        RaiseEvent Sent(Me, count, newGroupId)
    End Sub

End Class
