' Shows one chat's message history in a DevExpress items view, with an HTML toolbar above it and
' the ucTyping input box below it. It also handles sending messages, deleting own messages,
' copying text, opening and saving attachments, and showing a contact popup. ShowChat stores the
' chat in _chat and calls LoadMessages, which reads messages through C_MessageNG and either
' patches the bound list in place or replaces it and scrolls to the bottom. Items are rendered per
' row in QueryItemTemplate and CustomizeItem. Clicks on rendered elements are routed by element id
' to menus, attachment actions and toolbar commands. The control does not maintain chat lists
' itself; it raises events such as ChatChanged and RefreshRequested for the hosting form to act
' on.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.Utils.Html
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Items
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports JalviVia.C_PrintXtra
Imports ValvaLia
Imports MidetorSVGImageGallery

''' <summary>
''' A host is expected to call ShowChat and to handle the raised events. The constructor already
''' calls ShowChat(Nothing), so the control starts in the empty "no chat" state.
''' </summary>
Public Class ucMessageNGChat
    ''' <summary>
    ''' Raised after the current chat was marked read, after a message was sent, or after an own
    ''' message was deleted, so the host can update its chat list.
    ''' </summary>
    Public Event ChatChanged(ByVal sender As Object, ByVal pChat As MessageNGChatItem)
    ''' <summary>
    ''' Raised by the toolbar refresh button and after a direct chat was cleared; this control does
    ''' not reload itself in those cases.
    ''' </summary>
    Public Event RefreshRequested(ByVal sender As Object)
    Public Event MembersRequested(ByVal sender As Object, ByVal pChat As MessageNGChatItem)
    ''' <summary>
    ''' Raised only from the toolbar button with id btnAufgabe, and only while a chat is shown.
    ''' </summary>
    Public Event AufgabeOpenRequested(ByVal sender As Object, ByVal pChat As MessageNGChatItem)
    ''' <summary>
    ''' Carries both the clicked message and the chat that was open when the context menu was built.
    ''' </summary>
    Public Event AufgabeCreateRequested(ByVal sender As Object, ByVal pMessage As MessageNGItem, ByVal pChat As MessageNGChatItem)

    ''' <summary>
    ''' Passed to the toolbar HTML builder, and also required before the message menu offers
    ''' "Aufgabe erstellen".
    ''' </summary>
    <DefaultValue(False)> Public Property AllowOpenAufgabe As Boolean

    ''' <summary>
    ''' The chat currently shown, or Nothing. Almost every handler reads it, so it changes only
    ''' through ShowChat.
    ''' </summary>
    Private _chat As MessageNGChatItem

    ''' <summary>
    ''' Initializes the control.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Setup images and enable DirectX
        toolbarPanel.HtmlImages = C_MessageNGTemplates.Images
        ' The toolbar, the message items and the contact popup all share the same image collection
        ' from C_MessageNGTemplates.
        ivMessages.HtmlImages = C_MessageNGTemplates.Images
        gcMessages.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.True
        toolbarPanel.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.True

        ' Enable drop on other controls
        ucTyping.EnableDrop(gcMessages)

        ' Setup disposal
        AddHandler Me.Disposed, Sub()
                                    ' The contact popup is created lazily in ShowContact, so it
                                    ' may still be Nothing when the control is disposed.
                                    _contactPopup?.Dispose()
                                End Sub

        ' Show no chat
        ShowChat(Nothing)
    End Sub

    ''' <summary>
    ''' Gets the current chat.
    ''' </summary>
    Public ReadOnly Property Chat As MessageNGChatItem
        Get
            ' Read-only from outside; use ShowChat to change it.
            Return _chat
        End Get
    End Property

    ''' <summary>
    ''' Sets the active chat, shows it, and updates the list.
    ''' </summary>
    Public Sub ShowChat(ByVal pChat As MessageNGChatItem)
        ' True only when the same chat (same Key) is shown again, for example after a host
        ' refresh. In that case the typed draft, the scroll position and the focus are left alone.
        ' Switching from chat A to chat B, or to or from Nothing, gives False.
        Dim keepPosition As Boolean = pChat IsNot Nothing AndAlso _chat IsNot Nothing AndAlso pChat.Key = _chat.Key

        ' Must be set before LoadMessages runs, because LoadMessages and the toolbar handlers read
        ' _chat rather than pChat.
        _chat = pChat

        ' Show toolbar and typing box
        toolbarPanel.Visible = pChat IsNot Nothing
        ' With no chat, both the toolbar and the input box are hidden, and only the empty-view
        ' HTML of the items view remains visible.
        ucTyping.Visible = pChat IsNot Nothing

        ' Render toolbar
        C_MessageNGTemplates.Apply(toolbarPanel.HtmlTemplate, C_MessageNGTemplates.GetToolbarHtml(pChat, AllowOpenAufgabe), ".toolBar {
    height: 48px;
    background-color: @Window;
    color: @WindowText;
    display: flex;
    align-items: center;
    padding: 0px 8px 0px 16px;
    margin-bottom: 1px;
    box-shadow: 0px 1px 0px @WindowText/0.1;
}
.avatar { width: 32px; height: 32px; min-width: 32px; border-radius: 16px; margin-right: 12px; }
.initials {
    width: 32px; height: 32px; min-width: 32px;
    border-radius: 16px;
    margin-right: 12px;
    color: #FFFFFF;
    font-size: 12px;
    font-weight: bold;
    display: flex; justify-content: center; align-items: center;
}
.title { flex-grow: 1; display: flex; flex-direction: column; }
.contactTitle { flex-shrink: 1; display: flex; flex-direction: column; overflow-x: hidden; }
.contactName {
    font-weight: bold;
    font-size: 16px;
    overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap;
}
.sub { color: @DisabledText; font-size: 11px; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }
.spacer { flex-grow: 1; }
.userButtons { display: flex; align-items: center; margin-left: 12px; padding-left: 8px; border-left: solid 1px @WindowText/0.1; }
.buttonPanel { display: flex; align-items: center; padding-left: 4px; }
.button { width: 20px; height: 20px; min-width: 20px; margin-right: 4px; padding: 8px; opacity: 0.5; }
.button:hover { border-radius: 4px; background-color: @Control; opacity: 1; }
.button:disabled { opacity: 0.25; }")
        ' The toolbar template binds against this object; with Nothing, the template is rendered
        ' without chat data.
        toolbarPanel.DataContext = pChat

        ' Setup typing box
        ucTyping.AllowAdd = pChat IsNot Nothing
        ' Clearing only on a chat switch keeps an unsent draft when the same chat is refreshed.
        If Not keepPosition Then ucTyping.Clear()

        ' Load and scroll items
        LoadMessages(keepPosition)

        ' Set focus to the text edit
        If pChat IsNot Nothing AndAlso Not keepPosition Then ucTyping.FocusEditor()
    End Sub

    ''' <summary>
    ''' Reloads the chat history and scrolls to the bottom.
    ''' </summary>
    Public Sub RefreshMessages()
        ' Always rebuilds the list and jumps to the newest message, unlike a same-chat ShowChat.
        LoadMessages(False)
    End Sub

    ''' <summary>
    ''' Reloads the chat history and optionally remembers the scroll position.
    ''' </summary>
    Private Sub LoadMessages(ByVal pKeepPosition As Boolean)
        ' Render empty view
        C_MessageNGTemplates.Apply(ivMessages.EmptyViewHtmlTemplate,
                                   If(_chat Is Nothing, C_MessageNGTemplates.NO_CHAT_HTML, C_MessageNGTemplates.NO_MESSAGES_HTML),
                                   ".noMessages {
    width: 100%;
    height: 100%;
    color: @DisabledText;
    display: flex;
    flex-direction: column;
    align-items: center;
    justify-content: center;
    font-size: 12px;
    line-height: 18px;
}
.header { color: @ControlText; font-size: 14px; }")

        ' Load new messages
        Dim messages As List(Of MessageNGItem) = C_MessageNG.LoadMessages(_chat)

        ' Data source push
        Dim oldList As List(Of MessageNGItem) = TryCast(gcMessages.DataSource, List(Of MessageNGItem))
        ' The IDs of the fresh load. They are used to filter the old list and to decide whether it
        ' can be patched. Patching needs the old IDs, restricted to those still present, to equal
        ' the new ID sequence exactly, so only deletions are tolerated. Example: old [1,2,3,4] and
        ' new [1,3,4] filter to [1,3,4], so the old list is kept and 2 is removed. New [1,2,3,4,5]
        ' gives filtered old [1,2,3,4], which does not match, so the list is fully reloaded.
        Dim newIDs As New HashSet(Of Integer)(messages.Select(Function(x) x.Id))

        ' Check if the old list can be kept
        If pKeepPosition AndAlso oldList IsNot Nothing AndAlso oldList.Select(Function(x) x.Id).Where(Function(id) newIDs.Contains(id)).SequenceEqual(messages.Select(Function(x) x.Id)) Then
            ' Remove deleted items from the old list
            oldList.RemoveAll(Function(x) Not newIDs.Contains(x.Id))

            ' Update remaining items
            For i = 0 To messages.Count - 1
                ' After RemoveAll, the old list has the same count and order as messages, so index
                ' i refers to the same message in both. Only the two counters are copied; every
                ' other field of the old items stays as it was.
                oldList(i).RecipientCount = messages(i).RecipientCount
                oldList(i).ReadCount = messages(i).ReadCount
            Next

            ' Update block positions
            C_MessageNG.SetBlocks(oldList)

            ' No need to scroll since the old items keep their position
            ivMessages.RefreshData()

        Else
            ' Update all items
            gcMessages.DataSource = messages
            ' A new list object is bound, so scroll position is lost; MoveLast then shows the
            ' newest message.
            ivMessages.RefreshData()

            ' Scroll to bottom
            ivMessages.MoveLast()
        End If

        ' Mark chat as read
        If _chat IsNot Nothing AndAlso _chat.UnreadCount > 0 Then
            ' Runs on every load of a chat with unread messages, including ShowChat, refreshes,
            ' sends and deletes. This means showing a chat always marks it read.
            C_MessageNG.MarkChatRead(_chat)
            ' Raised only when something was marked read, so the host can update its unread
            ' counters.
            RaiseEvent ChatChanged(Me, _chat)
        End If
    End Sub

#Region "String Format"
    ''' <summary>
    ''' Sets the template for an item and applies style and script data.
    ''' </summary>
    Private Sub ivMessages_QueryItemTemplate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Items.QueryItemTemplateEventArgs) Handles ivMessages.QueryItemTemplate
        ' Rows that are not MessageNGItem keep the default template.
        Dim message As MessageNGItem = TryCast(e.Row, MessageNGItem)
        ' Own messages get a right-aligned bubble without avatar. Other messages get a
        ' left-aligned layout with an avatar container and a name line. Both styles share the
        ' attachment chip rules.
        If Not message Is Nothing Then
            ' Render item
            C_MessageNGTemplates.Apply(e.Template, C_MessageNGTemplates.GetMessageHtml(message, True),
                                       If(message.IsOwn, ".message {
    font-size: 13px;
    line-height: 19px;
    color: @WindowText;
    display: flex;
    flex-direction: column;
    align-items: flex-end;
    padding: 2px 24px 2px 96px;
}
.sent { color: @DisabledText; font-size: 11px; margin-top: 2px; }
.textAndMore { display: flex; }
.bubble {
    background-color: @HotTrackedColor;
    padding: 8px 12px;
    border-radius: 8px 0px 8px 8px;
    display: flex; flex-direction: column;
}
.text { overflow-wrap: anywhere; white-space: pre-wrap; }
.more { width: 16px; height: 16px; min-width: 16px; opacity: 0; align-self: center; margin-right: 8px; }
.textAndMore:hover .more { opacity: 0.4; }
.textAndMore .more:hover { opacity: 1; }
.attachments { display: flex; flex-direction: row; flex-wrap: wrap; margin-top: 4px; }
.att {
    display: flex; flex-direction: row; align-items: center;
    max-width: 260px;
    padding: 6px 10px 6px 8px;
    margin: 4px 8px 0px 0px;
    border-radius: 6px;
    border: solid 1px @WindowText/0.12;
    background-color: @Window/0.6;
}
.att:hover { background-color: @Highlight/0.12; border-color: @Highlight/0.5; }
.attIcon { width: 24px; height: 24px; min-width: 24px; margin-right: 8px; }
.attBody { display: flex; flex-direction: column; overflow-x: hidden; }
.attName { font-size: 12px; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }
.attSize { font-size: 11px; color: @DisabledText; }",
".message {
    font-size: 13px;
    line-height: 19px;
    color: @WindowText;
    display: flex;
    flex-direction: row;
    align-items: flex-start;
    padding: 2px 96px 2px 16px;
}
.avatar-container { width: 32px; height: 32px; min-width: 32px; margin-right: 12px; margin-top: 4px; }
.avatar { width: 32px; height: 32px; border-radius: 16px; }
.initials {
    width: 32px; height: 32px;
    border-radius: 16px;
    color: #FFFFFF;
    font-size: 12px;
    font-weight: bold;
    display: flex; justify-content: center; align-items: center;
}
.container { display: flex; flex-grow: 1; flex-direction: column; align-items: flex-start; }
.name { font-weight: bold; color: @DisabledText; font-size: 12px; margin-bottom: 2px; margin-top: 8px; }
.sent { color: @DisabledText; font-size: 11px; margin-top: 2px; }
.textAndMore { display: flex; }
.bubble {
    background-color: @Window;
    padding: 8px 12px;
    border-radius: 0px 8px 8px 8px;
    border-bottom: solid 1px @WindowText/0.1;
    display: flex; flex-direction: column;
}
.text { overflow-wrap: anywhere; white-space: pre-wrap; }
.more { width: 16px; height: 16px; min-width: 16px; opacity: 0; align-self: center; margin-left: 8px; }
.textAndMore:hover .more { opacity: 0.4; }
.textAndMore .more:hover { opacity: 1; }
.attachments { display: flex; flex-direction: row; flex-wrap: wrap; margin-top: 4px; }
.att {
    display: flex; flex-direction: row; align-items: center;
    max-width: 260px;
    padding: 6px 10px 6px 8px;
    margin: 4px 8px 0px 0px;
    border-radius: 6px;
    border: solid 1px @WindowText/0.12;
    background-color: @Window/0.6;
}
.att:hover { background-color: @Highlight/0.12; border-color: @Highlight/0.5; }
.attIcon { width: 24px; height: 24px; min-width: 24px; margin-right: 8px; }
.attBody { display: flex; flex-direction: column; overflow-x: hidden; }
.attName { font-size: 12px; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }
.attSize { font-size: 11px; color: @DisabledText; }"))
        End If
    End Sub

    ''' <summary>
    ''' Initializes the avatar image.
    ''' </summary>
    Private Sub ivMessages_CustomizeItem(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Items.CustomizeItemArgs) Handles ivMessages.CustomizeItem
        ' Runs after the template is applied for each row. Own messages are skipped because their
        ' template has no avatar.
        Dim message As MessageNGItem = TryCast(e.Row, MessageNGItem)
        ' The avatar image or initials color is applied first, even for rows that hide the avatar
        ' below.
        If message IsNot Nothing AndAlso Not message.IsOwn Then
            ' Set avatar
            C_MessageNGAvatar.ApplyToElement(e.Element, message.Avatar, message.AvatarColor)

            ' IsFirstOfBlock is set by C_MessageNG.SetBlocks. Follow-up messages in a block show
            ' only their bubble.
            If Not message.IsFirstOfBlock Then
                ' Second or later message of a block:
                ' Hide avatar and name
                Dim avatarElement As DxHtmlElement = e.Element.FindElementById("avatar")
                ' Uses visibility hidden rather than removal, so the 32px avatar slot still takes
                ' space and follow-up bubbles line up under the first one.
                If avatarElement IsNot Nothing Then avatarElement.Style.SetVisibility(DevExpress.Utils.Html.Internal.CssVisibility.Hidden)

                Dim nameElement As DxHtmlElement = e.Element.FindElementById("name")
                ' The name, by contrast, is removed from layout, so follow-up bubbles sit directly
                ' under the previous one.
                If nameElement IsNot Nothing Then nameElement.Hidden = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles all clicks on elements inside the messages.
    ''' </summary>
    Private Sub ivMessages_ElementMouseClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Items.ItemsViewHtmlElementMouseEventArgs) Handles ivMessages.ElementMouseClick
        ' The clicked row is resolved from the handle; clicks outside a message row do nothing.
        Dim pMessage As MessageNGItem = TryCast(ivMessages.GetRow(e.RowHandle), MessageNGItem)
        If pMessage IsNot Nothing Then
            ' Get point for menus
            Dim menuPoint As Point = gcMessages.PointToClient(MousePosition)

            ' Check element
            Dim attachment As MessageNGAttachmentItem = FindAttachment(pMessage, e.Element)
            ' Attachment chips take priority, so a right-click on a chip opens the attachment menu
            ' and not the message menu.
            If attachment IsNot Nothing Then
                If e.Button = MouseButtons.Right Then
                    ShowAttachmentMenu(attachment, menuPoint)
                Else
                    ' Any non-right button on a chip opens the file directly.
                    OpenAttachment(attachment)
                End If
            ElseIf e.ElementId = "btnMore" OrElse e.Button = MouseButtons.Right Then
                ' The message menu opens from the "more" button with any mouse button, or by
                ' right-clicking anywhere else in the message.
                ShowMessageMenu(pMessage, menuPoint)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks for an attachment with an ID based on searching through the current element's parents.
    ''' </summary>
    Private Function FindAttachment(ByVal pMessage As MessageNGItem, ByVal pElement As DxHtmlElement) As MessageNGAttachmentItem
        ' Walks up from the clicked element, because the click may hit the chip's icon, name or
        ' size text rather than the chip itself.
        Dim element As DxHtmlElement = pElement
        Do Until element Is Nothing
            Dim id As String = If(element.Id, "")
            ' Attachment chips carry ids of the form att_<Id>, where 4 is the prefix length.
            ' Example: "att_17" parses to 17 and is matched against the attachment with Id 17.
            If id.StartsWith("att_") Then
                Dim number As Integer
                If Integer.TryParse(id.Substring(4), number) Then
                    ' Returns at the first parsable att_ id, even when no attachment matches it
                    ' (then Nothing). An id with the prefix but no number is skipped, and the walk
                    ' continues upward.
                    Return pMessage.Attachments.FirstOrDefault(Function(x) x.Id = number)
                End If
            End If
            element = element.ParentElement
        Loop
        ' No chip was found among the element and its parents.
        Return Nothing
    End Function
#End Region

#Region "Message Menu"
    ''' <summary>
    ''' Shows the context menu for the more button.
    ''' </summary>
    Private Sub ShowMessageMenu(ByVal pMessage As MessageNGItem, ByVal pPoint As Point)
        ' A new menu is built on every click, so entries reflect the current selection, message
        ' and chat.
        Dim menu As New DXPopupMenu(Nothing)

        ' Copy selection
        Dim sel As String = ivMessages.SelectedText
        ' The selection is captured now, so the menu item copies what was selected when the menu
        ' opened.
        If Not String.IsNullOrEmpty(sel) Then
            Dim cp As New DXMenuItem("Auswahl kopieren$", Sub()
                                                              Clipboard.SetText(sel)
                                                          End Sub)
            cp.ImageOptions().SvgImage = C_ResIconsSVG.GetImageByName("copy")
            menu.Items.Add(cp)
        End If

        ' Copy message
        Dim m As New DXMenuItem("Text kopieren$", Sub()
                                                      ' Clipboard.SetText rejects empty text, hence the
                                                      ' guard.
                                                      If Not String.IsNullOrEmpty(pMessage.Text) Then Clipboard.SetText(pMessage.Text)
                                                  End Sub)
        m.ImageOptions().SvgImage = C_ResIconsSVG.GetImageByName("copy")
        menu.Items.Add(m)

        ' Save all attachments
        If pMessage.Attachments.Count > 1 Then
            ' Offered only for more than one attachment; a single attachment is saved through its
            ' own chip menu.
            Dim s As New DXMenuItem("Alle Anhänge speichern …$", Sub()
                                                                     SaveAllAttachments(pMessage)
                                                                 End Sub)
            s.BeginGroup = True
            s.ImageOptions().SvgImage = C_ResIconsSVG.GetImageByName("Export")
            menu.Items.Add(s)
        End If

        ' Create task
        If AllowOpenAufgabe AndAlso _chat IsNot Nothing AndAlso _chat.Typ <> MessageNGChatTyp.Aufgabe Then
            ' A local copy of the chat is captured, so the event carries the chat that was open
            ' when the menu was built, even if ShowChat runs before the click.
            Dim chat As MessageNGChatItem = _chat
            Dim t As New DXMenuItem("Aufgabe erstellen …$", Sub()
                                                                RaiseEvent AufgabeCreateRequested(Me, pMessage, chat)
                                                            End Sub)
            t.BeginGroup = True
            t.ImageOptions().SvgImage = C_ResIconsSVG.GetImageByName("newtask")
            menu.Items.Add(t)
        End If

        ' Delete own message
        If pMessage.IsOwn Then
            ' Deletion is offered only for the user's own messages.
            Dim d As New DXMenuItem("Löschen$", Sub()
                                                    DeleteMessage(pMessage)
                                                End Sub)
            d.BeginGroup = True
            d.ImageOptions().SvgImage = C_ResIconsSVG.GetImageByName("actions_trash")
            menu.Items.Add(d)
        End If

        ' Show context menu
        MenuManagerHelper.ShowMenu(menu, LookAndFeel, Nothing, gcMessages, pPoint)
    End Sub

    ''' <summary>
    ''' Deletes an own message for all participants.
    ''' </summary>
    Private Sub DeleteMessage(ByVal pMessage As MessageNGItem)
        ' Nothing happens unless the user confirms with Yes.
        If ucMssgBox("Nachricht für alle löschen?$", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
            ' Delete message
            Dim err As String = ""
            ' err is passed in and its text is shown in the error message when the delete fails.
            If Not C_MessageNG.DeleteMessage(pMessage, err) Then
                Meldung("FE-GL-34{
" & err & "}", ucMssgBoxTyp.Critical, "", "")
            Else
                ' Refresh chat
                LoadMessages(True)
                ' LoadMessages(True) above keeps the scroll position, because a deletion only
                ' removes items from the bound list.
                RaiseEvent ChatChanged(Me, _chat)
            End If
        End If
    End Sub

#End Region

#Region "Toolbar"
    ''' <summary>
    ''' Shows the contact info on click or performs a chat command.
    ''' </summary>
    Private Sub toolbarPanel_ElementMouseClick(ByVal sender As Object, ByVal e As DxHtmlElementMouseEventArgs) Handles toolbarPanel.ElementMouseClick
        ' The ids come from the toolbar HTML built by C_MessageNGTemplates.GetToolbarHtml.
        Select Case e.ElementId
            Case "btnRefresh" ' Refresh
                ' Not guarded by _chat, because refreshing makes sense even when no chat is shown.
                RaiseEvent RefreshRequested(Me)
            Case "btnMembers" ' Members
                If _chat IsNot Nothing Then RaiseEvent MembersRequested(Me, _chat)
            Case "btnAufgabe" ' Task
                If _chat IsNot Nothing Then RaiseEvent AufgabeOpenRequested(Me, _chat)
            Case "btnPhone" ' Phone
                CallPartner()
            Case "btnInfo" ' Info
                ' The info button opens the contact for any chat type; the title and avatar path
                ' below is limited to direct chats.
                ShowContact()
            Case "btnClear" ' Clear
                ClearChat()
            Case Else
                ' ParentHasId catches clicks on the name or subtitle inside the title block.
                If e.ElementId = "avatar" OrElse e.ElementId = "title" OrElse e.ParentHasId("title") Then
                    ' Title or avatar clicked
                    If _chat IsNot Nothing AndAlso _chat.Typ = MessageNGChatTyp.Direkt Then
                        ShowContact()
                    End If
                End If
        End Select
    End Sub

#Region "Contact"
    ''' <summary>
    ''' WithEvents makes the ElementMouseClick handler below attach as soon as the popup is
    ''' assigned.
    ''' </summary>
    Dim WithEvents _contactPopup As HtmlContentPopup
    ''' <summary>
    ''' The contact last loaded for the popup; the popup's link handler reads the email and phone
    ''' numbers from it.
    ''' </summary>
    Dim _contact As MessageNGContactItem

    ''' <summary>
    ''' Unscaled pixel sizes; ShowContact scales them with ScaleDPI.
    ''' </summary>
    Private Const CONTACT_WIDTH As Integer = 346
    Private Const CONTACT_BASE_HEIGHT As Integer = 248
    ''' <summary>
    ''' Height added per contact row, counting the email and each phone number.
    ''' </summary>
    Private Const CONTACT_ROW_HEIGHT As Integer = 46
    ''' <summary>
    ''' Height used instead of rows when the contact has no email and no phone.
    ''' </summary>
    Private Const CONTACT_EMPTY_HEIGHT As Integer = 36

    ''' <summary>
    ''' Shows the contact window with contact data.
    ''' </summary>
    Private Sub ShowContact()
        ' The contact is reloaded every time, so the popup shows current data; if nothing is
        ' found, no popup appears.
        _contact = C_MessageNG.LoadContact(_chat)
        If _contact IsNot Nothing Then
            ' Setup popup
            If _contactPopup Is Nothing Then
                ' Created once and reused for later clicks; disposed together with the control.
                _contactPopup = New HtmlContentPopup With {
                    .HtmlImages = C_MessageNGTemplates.Images,
                    .UseDirectXPaint = DevExpress.Utils.DefaultBoolean.True
                }
            End If

            ' Set HTML and CSS
            C_MessageNGTemplates.Apply(_contactPopup.HtmlTemplate,
                                       C_MessageNGTemplates.GetContactHtml(_contact),
                                       C_MessageNGTemplates.GetContactCss())

            ' Set data
            _contactPopup.DataContext = _contact

            ' Calculate size
            Dim nContacts As Integer = If(_contact.HasEmail, 1, 0) + _contact.Phones.Count
            ' Example: an email and two phones give 3 rows, so 248 + 3 × 46 = 386; no email and no
            ' phone give 248 + 36 = 284.
            Dim popupHeight As Integer = CONTACT_BASE_HEIGHT + If(nContacts = 0, CONTACT_EMPTY_HEIGHT, nContacts * CONTACT_ROW_HEIGHT)
            Dim popupSize As Size = ScaleDPI.ScaleSize(New Size(CONTACT_WIDTH, popupHeight))
            ' Placed at the left edge of the toolbar, starting 4 scaled pixels above its bottom,
            ' so the popup slightly overlaps the toolbar.
            Dim popupLocation As New Point(0, toolbarPanel.Height - ScaleDPI.ScaleVertical(4, False))
            ' The rectangle is converted to screen coordinates, because the popup is positioned on
            ' screen.
            _contactPopup.Show(toolbarPanel, toolbarPanel.RectangleToScreen(New Rectangle(popupLocation, popupSize)))
        End If
    End Sub

    ''' <summary>
    ''' Handles contact link clicks.
    ''' </summary>
    Private Sub _contactPopup_ElementMouseClick(sender As Object, e As DxHtmlElementMouseEventArgs) Handles _contactPopup.ElementMouseClick
        ' Walks up from the clicked element to find a link id; _contact is the contact loaded by
        ' the last ShowContact.
        If _contact IsNot Nothing Then
            Dim element As DxHtmlElement = e.Element
            Do Until element Is Nothing
                Dim id As String = If(element.Id, "")
                ' The popup is hidden before the external mail app opens.
                If id = "lnkMail" Then
                    _contactPopup.Hide()
                    OpenUri("mailto:" & _contact.Email)
                    Exit Sub
                ElseIf id.StartsWith("lnkPhone_") Then
                    Dim number As Integer
                    If Integer.TryParse(id.Substring(9), number) AndAlso number < _contact.Phones.Count Then
                        _contactPopup.Hide()
                        OpenUri(_contact.Phones(number).TelUri)
                        Exit Sub
                    End If
                    ' Once a phone-link id is reached, the walk stops whether or not the index was
                    ' usable.
                    Exit Do
                End If
                element = element.ParentElement
            Loop
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Opens the system phone app with the contact's phone number.
    ''' </summary>
    Private Sub CallPartner()
        ' Loads the contact independently of the popup and dials only the first stored number.
        Dim contact As MessageNGContactItem = C_MessageNG.LoadContact(_chat)
        If contact IsNot Nothing Then
            ' The user is told when there is nothing to dial.
            If contact.Phones.Count = 0 Then
                ' No phone number
                ucMssgBox("Für diesen Benutzer ist keine Telefonnummer hinterlegt$", ucMssgBoxTyp.Information, "", "")
            Else
                OpenUri(contact.Phones(0).TelUri)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts an exe with a supported URI schema. Opens the registered app.
    ''' </summary>
    ''' <param name="pUri">The URI to open, e.g. "tel:1234567".</param>
    Private Sub OpenUri(ByVal pUri As String)
        Try
            ' UseShellExecute hands the URI to the app registered for its scheme, for example tel:
            ' or mailto:. Without it, the string would be treated as an executable path.
            Process.Start(New ProcessStartInfo(pUri) With {.UseShellExecute = True})
        Catch ex As Exception
            ' A failure is reported with both the URI and the exception message; nothing is
            ' rethrown.
            Meldung("FE-G1-14{
" & pUri & "
" & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Asks the user to delete the full chat for both users.
    ''' </summary>
    Private Sub ClearChat()
        ' Only direct chats with a non-zero ChatId can be cleared; otherwise the button does
        ' nothing.
        If _chat IsNot Nothing AndAlso _chat.Typ = MessageNGChatTyp.Direkt AndAlso _chat.ChatId <> 0 Then
            If ucMssgBox($"Den gesamten Verlauf mit {_chat.Name} für beide Teilnehmer löschen?$", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                ' Delete chat
                Dim err As String = ""
                If Not C_MessageNG.DeleteDirectChat(_chat, err) Then
                    ' A failure with empty err is silent.
                    If err <> "" Then Meldung("FE-GL-34{
" & err & "}", ucMssgBoxTyp.Critical, "", "")
                Else
                    ' raise refresh event
                    RaiseEvent RefreshRequested(Me)
                End If
            End If
        End If
    End Sub
#End Region

#Region "Send"
    ''' <summary>
    ''' Sends a message.
    ''' </summary>
    Private Sub ucTyping_SendRequested(ByVal sender As Object) Handles ucTyping.SendRequested
        ' Sending needs an open chat; the event is ignored otherwise.
        If _chat IsNot Nothing Then
            ' Save message
            Dim err As String = ""
            ' Closed in Finally, so an exception in SendMessage cannot leave the wait cursor
            ' showing.
            WaitCursor.Show(FindForm)
            Dim result As Boolean
            Try
                result = C_MessageNG.SendMessage(_chat, ucTyping.MessageText, ucTyping.Files, err, 0)
            Finally
                WaitCursor.Close()
            End Try
            ' On failure, the typed text and files stay in the box so the user can retry. On
            ' success, the box is cleared and the list is fully reloaded in stored order and
            ' scrolled to the bottom. ChatChanged then lets the host refresh, and focus returns to
            ' the editor.
            If Not result Then
                ' Error
                If err <> "" Then Meldung("FE-G1-14{
" & err & "}", ucMssgBoxTyp.Critical, "", "")
            Else
                ' Reset input
                ucTyping.Clear()

                ' Refresh chat using the actual DB order
                LoadMessages(False)

                ' Tell the chat list to refresh
                RaiseEvent ChatChanged(Me, _chat)

                ' Focus typing box
                ucTyping.FocusEditor()
            End If
        End If
    End Sub
#End Region

#Region "Attachments"
    ''' <summary>
    ''' Shows the context menu for an attachment.
    ''' </summary>
    Private Sub ShowAttachmentMenu(ByVal pAttachment As MessageNGAttachmentItem, ByVal pPoint As Point)
        ' The same Open and Save as actions are reachable for every single attachment from its
        ' chip.
        Dim menu As New DXPopupMenu(Nothing)

        ' Add menu items
        menu.Items.Add(New DXMenuItem("Öffnen$", Sub()
                                                     OpenAttachment(pAttachment)
                                                 End Sub))
        menu.Items.Add(New DXMenuItem("Speichern unter …$", Sub()
                                                                SaveAttachment(pAttachment)
                                                            End Sub))
        MenuManagerHelper.ShowMenu(menu, LookAndFeel, Nothing, gcMessages, pPoint)
    End Sub

    ''' <summary>
    ''' Loads the file content of an attachment with a wait cursor.
    ''' </summary>
    ''' <param name="pAttachment">The attachment.</param>
    ''' <returns>The file contents, or null on error.</returns>
    Private Function GetAttachmentFile(ByVal pAttachment As MessageNGAttachmentItem) As Byte()
        ' Same wait-cursor pattern as sending. Callers must treat Nothing as "already reported"
        ' and stop.
        WaitCursor.Show(FindForm)
        Dim file As Byte()
        Try
            file = C_MessageNG.GetAttachmentFile(pAttachment)
        Finally
            WaitCursor.Close()
        End Try
        ' The error names the attachment; any exception from the load is not caught here and
        ' propagates to the caller.
        If file Is Nothing Then Meldung("FE-G1-14{
" & pAttachment.Name & "}", ucMssgBoxTyp.Critical, "", "")
        Return file
    End Function

    ''' <summary>
    ''' Saves a file to disk temporarily and opens it.
    ''' </summary>
    Private Sub OpenAttachment(ByVal pAttachment As MessageNGAttachmentItem)
        ' Get temp folder
        Dim tempDir As String = LanviVo.C_SharedData.WindowsTempPath
        ' The temp folder must exist before anything is downloaded.
        If tempDir = "" OrElse Not Directory.Exists(tempDir) Then
            Meldung("FE-GL-47{" & tempDir & "}", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        ' Load file
        Dim fileData As Byte() = GetAttachmentFile(pAttachment)
        ' A failed load was already reported by GetAttachmentFile.
        If fileData IsNot Nothing Then
            ' Save temp file
            Dim tempPath As String = Path.Combine(tempDir, "MessageNG_" & pAttachment.Id, Path.GetFileName(pAttachment.Name))
            Try
                ' CreateDirectory does nothing if the folder already exists.
                Directory.CreateDirectory(Path.GetDirectoryName(tempPath))
                File.WriteAllBytes(tempPath, fileData)
                OpenFile(tempPath)
            Catch ex As Exception
                ' Create, write and open errors all end up here with the target path.
                Meldung("FE-GL-66{" & tempPath & "}{
" & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves a file to disk after asking for a path.
    ''' </summary>
    Private Sub SaveAttachment(ByVal pAttachment As MessageNGAttachmentItem)
        ' The extension includes the dot, or is empty when the name has none.
        Dim s As String = Path.GetExtension(pAttachment.Name)

        Using dialog As New SaveFileDialog With {
            .FileName = Path.GetFileName(pAttachment.Name),
            .OverwritePrompt = True
        }
            If s <> "" Then
                dialog.DefaultExt = s
                ' Example: ".pdf" gives the filter "*.pdf|*.pdf|*.*|*.*", the attachment's own
                ' type first, then all files.
                dialog.Filter = $"*{s}|*{s}|*.*|*.*"
            End If

            ' The file is downloaded only after a target is chosen, so cancelling costs no load.
            If dialog.ShowDialog(FindForm) <> DialogResult.OK Then Exit Sub

            ' Load file
            Dim fileData As Byte() = GetAttachmentFile(pAttachment)
            If fileData Is Nothing Then Exit Sub

            ' Save file
            Try
                ' Overwriting is safe here, because OverwritePrompt already asked the user.
                File.WriteAllBytes(dialog.FileName, fileData)
            Catch ex As Exception
                Meldung("FE-GL-66{" & dialog.FileName & "}{
" & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Saves all attachments to a folder after asking for a folder.
    ''' </summary>
    Private Sub SaveAllAttachments(ByVal pMessage As MessageNGItem)
        ' One folder is chosen for all attachments of the message.
        Using dialog As New FolderBrowserDialog
            If dialog.ShowDialog(FindForm) <> DialogResult.OK Then Exit Sub

            ' Attachments are loaded one by one, each with its own wait cursor. A failed load
            ' skips only that file, since it was already reported.
            For Each attachment As MessageNGAttachmentItem In pMessage.Attachments
                ' Load file
                Dim fileData As Byte() = GetAttachmentFile(attachment)
                If fileData IsNot Nothing Then
                    ' The unique path stops existing files, and earlier attachments with the same
                    ' name, from being overwritten.
                    Dim filePath As String = UniqueFilePath(dialog.SelectedPath, attachment.Name)
                    Try
                        ' Save file
                        File.WriteAllBytes(filePath, fileData)
                    Catch ex As Exception
                        Meldung("FE-GL-66{" & filePath & "}{
" & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                        ' A write error aborts the remaining attachments.
                        Exit Sub
                    End Try
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Gets a file path that does not exist yet.
    ''' </summary>
    Private Shared Function UniqueFilePath(ByVal pDir As String, ByVal pName As String) As String
        ' Only the file-name part is used, so a name with directory parts cannot leave pDir.
        pName = Path.GetFileName(pName)
        Dim filePath As String = Path.Combine(pDir, pName)
        ' The counter starts at 2, so the first duplicate becomes "name (2).ext".
        Dim num As Integer = 2
        While File.Exists(filePath)
            ' Example: with "a.txt" and "a (2).txt" present, the loop returns "a (3).txt".
            filePath = Path.Combine(pDir, $"{Path.GetFileNameWithoutExtension(pName)} ({num}){Path.GetExtension(pName)}")
            num += 1
        End While
        Return filePath
    End Function
#End Region
End Class
