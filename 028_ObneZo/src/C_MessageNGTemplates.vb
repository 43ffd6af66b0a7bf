' Builds the HTML and CSS strings for the DevExpress HTML templates of the messaging UI: search
' bars, chat list entries, recipient pickers, toolbars, popups, contact cards, message bubbles,
' pending attachments and the typing box. Fixed layouts are string constants. Anything that needs
' localized text or per-item data is a shared property or function that concatenates HTML-encoded
' values into markup, leaving ${...} fields for the template's data binding. Image src attributes
' name keys in the shared Images or PopupImages collections, and CSS colors use @-prefixed skin
' colors. Localized strings and both image collections are loaded on first use and then kept in
' shared fields.
Imports DevExpress.Utils
Imports DevExpress.Utils.Html
Imports DevExpress.Utils.Svg
Imports MidetorSVGImageGallery

''' <summary>
''' Every member is Shared, so the class is used without an instance. Its only state is the lazily
''' filled localized-string collection and the two image collections, which all generated markup
''' depends on.
''' </summary>
Friend Class C_MessageNGTemplates
   'Templates für die GUI-Elemente des Nachrichtensystems.
   'Statt die HTML-/CSS-Inhalte direkt in MessageNGCtl einzubetten, leben sie hier zentral:
   ' - Konstanten ab Zeile ~20: einfache statische Templates (Suchfenster, Chat, Toolbars …)
   ' - Properties/Funktionen: templates, die zusätzliche Variablen enthalten.
   'Formatierungen sollten direkt über die HTML-Tags gemacht werden, um im Templates-Test von DevExpress direkt sichtbar
   'zu sein. DirectionX sollte also nicht verwendet werden.

   'BUTTONS
   Private Const STRING_IDS As String = "5437,5438,5439,5440,5441,5442,5443,5444,5445,5446,5447,5448,5449,5450,5451,5452,5453,5454,5455"
   ''' <summary>
   ''' Localized texts for the ids in STRING_IDS. It is loaded once by the first LocStringID call
   ''' and reused afterwards, so an id added to LocStringID calls must also be added to STRING_IDS.
   ''' </summary>
   Private Shared _colString As Collection
   ''' <summary>
   ''' Backing field of Images. It stays Nothing until the property is first read.
   ''' </summary>
   Private Shared _images As SvgImageCollection

   ''' <summary>
   ''' Returns the localized text for pId, already HTML-encoded, so callers can splice it straight
   ''' into markup or into a title attribute. On the first call it loads the whole STRING_IDS list
   ''' in one go rather than fetching per id. Callers must therefore not encode the result again, or
   ''' an ampersand would show up as "&amp;amp;".
   ''' </summary>
   Private Shared Function LocStringID(pId As String) As String
      ' The lazy load means merely referencing a constant template never touches the localization
      ' layer. Only the properties and functions that call LocStringID do.
      If _colString Is Nothing Then
         _colString = MidetorLocCore.C_Loc.LoadColString(2, STRING_IDS, "")
      End If
      ' The collection is indexed by the id string itself, for example "5443", not by position.
      Return Encode(_colString(pId))
   End Function

   ''' <summary>
   ''' Image collection for the main messaging templates. Each key added here is the value templates
   ''' put in an img src attribute, for example src='search' or src='trash'. A template that uses a
   ''' new key needs a matching Add here, otherwise that image has nothing to resolve to.
   ''' </summary>
   Friend Shared ReadOnly Property Images As SvgImageCollection
      Get
         If _images Is Nothing Then
            ' The collection is created and filled only on the first read; later reads return the
            ' same instance.
            _images = New SvgImageCollection
            ' Maps a template key to a gallery icon name through AddImage. For example, the key
            ' "more" is what MESSAGE_HTML's btnMore image refers to.
            AddImage("more", "Menu")
            AddImage("send", "actions_send")
            AddImage("attach", "Actions_Attach")
            AddImage("search", "actions_zoom")
            AddImage("members", "bo_employee")
            AddImage("refresh", "actions_refresh")
            AddImage("add", "actions_add")
            AddImage("check", "Actions_Check")
            AddImage("acl", "bo_department")
            AddImage("file", "new")
            AddImage("close", "close")
            AddImage("task", "task")
            AddImage("trash", "actions_trash")

            _images.Add("chat", "image://svgimages/outlook inspired/glyph_message.svg")
            _images.Add("phone", "image://svgimages/outlook inspired/glyph_phone.svg")
            _images.Add("mail", "image://svgimages/outlook inspired/glyph_mail.svg")
            _images.Add("info", "image://svgimages/icon builder/actions_info.svg")
         End If
         Return _images
      End Get
   End Property
   ''' <summary>
   ''' Helper for the Images property. It fetches the SVG by gallery name from C_ResIconsSVG and
   ''' stores it under pKey. It writes into _images directly, so it must only run after Images has
   ''' created the collection.
   ''' </summary>
   Private Shared Sub AddImage(pKey As String, pGalleryName As String)
      _images.Add(pKey, C_ResIconsSVG.GetImageByName(pGalleryName))
   End Sub

   ''' <summary>
   ''' Installs markup and stylesheet on a DevExpress HtmlTemplate in one call. The matching pairs
   ''' are the *_HTML and *_CSS members of this class, for example SEARCH_HTML with SEARCH_CSS.
   ''' </summary>
   Friend Shared Sub Apply(pTemplate As HtmlTemplate, pHtml As String, pCss As String)
      pTemplate.Set(pHtml, pCss)
   End Sub

   ''' <summary>
   ''' Every piece of item data goes through this before being concatenated into markup. Nothing is
   ''' turned into an empty string, so no null checks are needed at call sites. Example: "Müller
   ''' &amp; Co &lt;GmbH&gt;" becomes "Müller &amp;amp; Co &amp;lt;GmbH&amp;gt;", which renders as
   ''' typed instead of breaking the markup.
   ''' </summary>
   Private Shared Function Encode(pText As String) As String
      Return System.Net.WebUtility.HtmlEncode(If(pText, ""))
   End Function

   '*** SUCHE
   Friend Const SEARCH_HTML As String = "<div class='panel'>
    <img src='search' class='searchButton'/>
    <input name='searchControl' class='searchInput'/>
</div>"

   ''' <summary>
   ''' Same search bar as SEARCH_HTML plus an add button. The id btnAdd is how its clicks can be
   ''' told apart from the search image.
   ''' </summary>
   Friend Const SEARCH_ADD_HTML As String = "<div class='panel'>
    <img src='search' class='searchButton'/>
    <input name='searchControl' class='searchInput'/>
    <img id='btnAdd' src='add' class='addButton' title='Neu$'/>
</div>"

   ''' <summary>
   ''' A property rather than a constant because the button title comes from LocStringID at run
   ''' time. The button reuses the addButton class from SEARCH_CSS but shows the 'acl' image and has
   ''' its own id btnAcl.
   ''' </summary>
   Friend Shared ReadOnly Property SEARCH_ACL_HTML As String
      Get
         Return "<div class='panel'>
    <img src='search' class='searchButton'/>
    <input name='searchControl' class='searchInput'/>
    <img id='btnAcl' src='acl' class='addButton' title='" & LocStringID("5437") & "'/>
</div>"
      End Get
   End Property

   ''' <summary>
   ''' Shared stylesheet for all three search bars. The search input takes the free width through
   ''' flex-grow, and the optional button on the right keeps a fixed 20px size.
   ''' </summary>
   Friend Const SEARCH_CSS As String = ".panel {
    height: 48px;
    background-color: @Window;
    color: @WindowText;
    display: flex;
    padding: 0 16px;
    align-items: center;
    margin-bottom: 1px;
    box-shadow: 0px 1px 0px @WindowText/0.1;
}
.searchInput { flex-grow: 1; }
.searchButton {
    width: 20px; height: 20px; min-width: 20px;
    opacity: 0.5;
    margin-right: 12px;
}
.addButton { width: 20px; height: 20px; min-width: 20px; padding: 6px; margin-left: 8px; opacity: 0.6; }
.addButton:hover { border-radius: 4px; background-color: @Control; opacity: 1; }"

   '*** CHAT-LISTE
   Friend Shared Function GetChatHtml(pChat As MessageNGChatItem) As String
      'Template für einen Eintrag in der Chat-Liste.
      If pChat.Typ = MessageNGChatTyp.Aufgabe Then
         ' Task chats have their own layout, with a done state and a task reference line, so the
         ' direct and group layout below only handles the other chat types.
         Return GetAufgabeChatHtml(pChat)
      End If

      ' Avatar markup is chosen per item: the ${Avatar} binding if a picture exists, otherwise an
      ' initials circle.
      Dim sAvatar As String = GetListAvatarHtml(pChat)
      ' The presence dot exists only for direct chats. Its extra 'online' class switches the dot
      ' color from @DisabledText to @Green in CHAT_CSS.
      Dim sStatus As String = If(pChat.Typ = MessageNGChatTyp.Direkt, "<div class='status" & If(pChat.IsOnline, " online", "") & "'></div>", "")
      ' The unread badge appears only for a positive count. It shows UnreadText rather than the
      ' number, so the caller decides the display form.
      Dim sBadge As String = If(pChat.UnreadCount > 0, "<div class='badge'>" & Encode(pChat.UnreadText) & "</div>", "")
      ' Presence text is only used for direct chats. For group chats it is always empty, so no
      ' second line is shown.
      Dim sPresence As String = If(pChat.Typ = MessageNGChatTyp.Direkt, pChat.PresenceText, "")
      ' In Visual Basic, comparing Nothing with "" is True, so a missing PresenceText also drops
      ' the partner line. Example: a direct chat that is online with PresenceText "Verfügbar" gets
      ' a second line with the classes 'partner presence-online', colored green.
      Dim sPartner As String = If(sPresence = "", "", "<div class='partner" & If(pChat.IsOnline, " presence-online", "") & "'>" & Encode(sPresence) & "</div>")

      Return "<div class='chat'>
    <div class='avatar-container'>" & sAvatar & sStatus & "</div>
    <div class='body'>
        <div class='container'>
            <div class='lines'>
                <div class='name'>" & Encode(pChat.Name) & "</div>" & sPartner & "
            </div>" & sBadge & "
        </div>
        <div class='border'></div>
    </div>
</div>"
   End Function

   ''' <summary>
   ''' The root gets the extra class 'done' for completed tasks, which CHAT_CSS uses to grey out the
   ''' name. The second line always shows partner and task number. Example: PartnerName "Vertrieb"
   ''' and AufgabeId 42 give "Vertrieb  ·  #42". That line is encoded as a whole, including the
   ''' separator.
   ''' </summary>
   Private Shared Function GetAufgabeChatHtml(pChat As MessageNGChatItem) As String
      'Template für einen Aufgaben-Chat in der Chat-Liste.
      Dim sBadge As String = If(pChat.UnreadCount > 0, "<div class='badge'>" & Encode(pChat.UnreadText) & "</div>", "")
      ' The leading space matters: it turns the class attribute into 'chat done' rather than
      ' 'chatdone'.
      Dim sDone As String = If(pChat.IsCompleted, " done", "")
      Return "<div class='chat" & sDone & "'>
    <div class='avatar-container'>" & GetListAvatarHtml(pChat) & "</div>
    <div class='body'>
        <div class='container'>
            <div class='lines'>
                <div class='name'>" & Encode(pChat.Name) & "</div>
                <div class='partner'>" & Encode(pChat.PartnerName & "  ·  #" & pChat.AufgabeId) & "</div>
            </div>" & sBadge & "
        </div>
        <div class='border'></div>
    </div>
</div>"
   End Function

   ''' <summary>
   ''' Shared by both chat list layouts. An image is only referenced through the ${Avatar} binding,
   ''' so the picture itself is never embedded in the markup. Without a picture it draws the encoded
   ''' initials on AvatarColor, or on #808080 when no color is set. The color string is inserted
   ''' into the style attribute as it is.
   ''' </summary>
   Private Shared Function GetListAvatarHtml(pChat As MessageNGChatItem) As String
      Dim sAvatar As String
      If pChat.Avatar IsNot Nothing Then
         sAvatar = "<img src='${Avatar}' class='avatar'/>"
      Else
         sAvatar = "<div class='initials' style='background-color:" & If(pChat.AvatarColor, "#808080") & ";'>" & Encode(pChat.Initials) & "</div>"
      End If
      Return sAvatar
   End Function

   ''' <summary>
   ''' Stylesheet for the chat list entries. The 3px left border normally has the window color and
   ''' turns into the highlight color when the row is selected, which marks the current chat. The
   ''' .status dot uses negative top margin and left margin to sit over the avatar's lower right
   ''' corner.
   ''' </summary>
   Friend Const CHAT_CSS As String = ".chat {
    height: 60px;
    background-color: @Window;
    color: @WindowText;
    display: flex;
    flex-direction: row;
    align-items: stretch;
    border-left: solid 3px @Window;
}
.avatar-container { padding: 10px 12px 10px 16px; width: 40px; height: 40px; }
.avatar { width: 40px; height: 40px; border-radius: 20px; border: 1px solid @WindowText/0.1; }
.initials {
    width: 40px; height: 40px;
    border-radius: 20px;
    color: #FFFFFF;
    font-size: 15px;
    font-weight: bold;
    display: flex; justify-content: center; align-items: center;
}
.status {
    margin-top: -12px;
    margin-left: 30px;
    width: 8px; height: 8px;
    border-style: solid; border-width: 3px; border-color: @Window;
    background-color: @DisabledText;
    border-radius: 7px;
}
.online { background-color: @Green;
}
.body { flex-grow: 1; height: 60px; display: flex; flex-direction: column; }
.container {
    height: 59px;
    display: flex;
    flex-direction: row;
    align-items: center;
    padding-right: 16px;
}
.name {
    flex-grow: 1;
    font-size: 15px;
    overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap;
}
.badge {
    color: @White;
    font-weight: bold;
    font-size: 11px;
    min-width: 20px; height: 20px;
    padding: 0 5px;
    margin-left: 8px;
    border-radius: 10px;
    background-color: @Blue;
    display: flex; justify-content: center; align-items: center;
}
.border { border-bottom: solid 1px @WindowText/0.08; }
:root:hover .chat { background-color: @HotTrackedColor/0.4; }
:root:select .chat { background-color: @Highlight/0.14; border-left-color: @Highlight; }
:root:select .name { font-weight: bold; }
.lines { flex-grow: 1; display: flex; flex-direction: column; overflow-x: hidden; }
.partner {
    font-size: 11px;
    color: @DisabledText;
    overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap;
}
.presence-online { color: @Green; }
.done .name { color: @DisabledText; }"

   '*** USER-PICKER (Möglicher Empfänger einer neuen Nachricht).
   Friend Shared Function GetUserPickHtml(pUser As MessageNGUserItem) As String
      'Template für pro möglichem Empfänger in der rechten Liste des leeren Chats.
      Dim sAvatar As String
      ' Same avatar rule as GetListAvatarHtml: the bound picture if one exists, otherwise initials
      ' on AvatarColor or #808080.
      If pUser.Avatar IsNot Nothing Then
         sAvatar = "<img src='${Avatar}' class='avatar'/>"
      Else
         sAvatar = "<div class='initials' style='background-color:" & If(pUser.AvatarColor, "#808080") & ";'>" & Encode(pUser.Initials) & "</div>"
      End If
      ' Classes are combined as needed. Example: a user who is both selected and locked gets class
      ' 'user selected locked', so the name is bold and the row is shown at 60% opacity.
      Dim sClass As String = "user" & If(pUser.IsSelected, " selected", "") & If(pUser.IsLocked, " locked", "")
      ' A selected user gets a filled highlight circle with the 'check' image. An unselected user
      ' gets an empty outlined circle of the same size, so the row layout does not shift when
      ' toggled.
      Dim sCheck As String = If(pUser.IsSelected, "<div class='check on'><img src='check' class='checkImg'/></div>", "<div class='check'></div>")
      Return "<div class='" & sClass & "'>
    <div class='avatar-container'>" & sAvatar & "</div>
    <div class='name'>" & Encode(pUser.Name) & "</div>" & sCheck & "
</div>"
   End Function
   ''' <summary>
   ''' Stylesheet for the recipient picker rows. It uses 32px avatars and its own .check circle,
   ''' styled as 'on' when selected.
   ''' </summary>
   Friend Const USER_PICK_CSS As String = ".user {
    height: 44px;
    background-color: @Window;
    color: @WindowText;
    display: flex;
    flex-direction: row;
    align-items: center;
    padding: 0 16px 0 12px;
    border-bottom: solid 1px @WindowText/0.06;
}
.avatar-container { width: 32px; height: 32px; min-width: 32px; margin-right: 12px; }
.avatar { width: 32px; height: 32px; border-radius: 16px; border: 1px solid @WindowText/0.1; }
.initials {
    width: 32px; height: 32px;
    border-radius: 16px;
    color: #FFFFFF;
    font-size: 12px;
    font-weight: bold;
    display: flex; justify-content: center; align-items: center;
}
.name { flex-grow: 1; font-size: 13px; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }
.selected .name { font-weight: bold; }
.check {
    width: 18px; height: 18px; min-width: 18px;
    border-radius: 10px;
    border: solid 1px @WindowText/0.35;
    display: flex; justify-content: center; align-items: center;
}
.on { background-color: @Highlight; border-color: @Highlight; }
.checkImg { width: 14px; height: 14px; }
.locked { opacity: 0.6; }
:root:hover .user { background-color: @HotTrackedColor/0.4; }"

   ' **** RUNDNACHRICHTEN ***
   Friend Shared Function GetRundToolbarHtml(pCount As Integer, pAsGroup As Boolean) As String
      ' The subtitle depends on the recipient count and mode. Example: with pCount 3 and pAsGroup
      ' True it is "3 " followed by localized text 5439; with pCount 0 only text 5438 is shown,
      ' with no number. sSub is not encoded again, because LocStringID already encodes and the
      ' count is numeric.
      Dim sSub As String
      If pCount = 0 Then
         sSub = LocStringID("5438")
      ElseIf pAsGroup Then
         sSub = pCount & " " & LocStringID("5439")
      Else
         sSub = pCount & " " & LocStringID("5440")
      End If
      ' The avatar slot shows the 'acl' image inside a highlight-colored circle, using the
      ' .initials and .rund classes, instead of a person's picture.
      Return "<div class='toolBar'>
    <div class='initials rund'><img src='acl' class='rundIcon'/></div>
    <div class='title'>
        <div class='contactName'>Rundnachricht$</div>
        <div class='sub'>" & sSub & "</div>
    </div>
</div>"
   End Function

   ''' <summary>
   ''' Repeats the rules of TOOLBAR_CSS and adds .rund and .rundIcon. A change to the shared toolbar
   ''' look therefore has to be made in both constants.
   ''' </summary>
   Friend Const RUND_TOOLBAR_CSS As String = ".toolBar {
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
.button:disabled { opacity: 0.25; }
.rund { background-color: @Highlight; }
.rundIcon { width: 18px; height: 18px; }"

   ''' <summary>
   ''' Builds a compact chip for one chosen recipient. It uses the same avatar-or-initials choice as
   ''' the other lists, sized by RECIPIENT_CSS to 24px.
   ''' </summary>
   Friend Shared Function GetRecipientHtml(pUser As MessageNGUserItem) As String
      Dim sAvatar As String
      If pUser.Avatar IsNot Nothing Then
         sAvatar = "<img src='${Avatar}' class='avatar'/>"
      Else
         sAvatar = "<div class='initials' style='background-color:" & If(pUser.AvatarColor, "#808080") & ";'>" & Encode(pUser.Initials) & "</div>"
      End If
      Return "<div class='chip'>" & sAvatar & "<div class='name'>" & Encode(pUser.Name) & "</div></div>"
   End Function

   ''' <summary>
   ''' Chips have a 4px margin on every side, so a row of recipients keeps even gaps wherever the
   ''' host lays them out.
   ''' </summary>
   Friend Const RECIPIENT_CSS As String = ".chip {
    height: 32px;
    margin: 4px;
    padding: 0 12px 0 4px;
    border-radius: 16px;
    background-color: @Window;
    border: solid 1px @WindowText/0.08;
    color: @WindowText;
    display: flex; flex-direction: row; align-items: center;
}
.avatar { width: 24px; height: 24px; min-width: 24px; border-radius: 12px; margin-right: 8px; }
.initials {
    width: 24px; height: 24px; min-width: 24px;
    border-radius: 12px;
    margin-right: 8px;
    color: #FFFFFF;
    font-size: 10px;
    font-weight: bold;
    display: flex; justify-content: center; align-items: center;
}
.name { font-size: 12px; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }"

   ''' <summary>
   ''' A property because both lines are localized at run time. It uses the .noMessages layout from
   ''' NO_MESSAGES_CSS.
   ''' </summary>
   Friend Shared ReadOnly Property RUND_EMPTY_HTML As String
      Get
         Return "<div class='noMessages'>
    <span class='header'>" & LocStringID("5438") & "</span>
    <span>" & LocStringID("5441") & "</span>
</div>"
      End Get
   End Property

   ''' <summary>
   ''' The confirmation wording depends on whether the recipients were combined into a group.
   ''' Example: pCount 5 with pAsGroup False gives "An 5 Empfänger gesendet$". The text is encoded
   ''' before it is placed after the check mark.
   ''' </summary>
   Friend Shared Function GetRundSentHtml(pCount As Integer, pAsGroup As Boolean) As String
      Dim sText As String = If(pAsGroup,
         String.Format("Neue Gruppe mit {0} Empfängern erstellt$", pCount),
         String.Format("An {0} Empfänger gesendet$", pCount))
      Return "<div class='noMessages'>
    <span class='header'>✓ " & Encode(sText) & "</span>
    <span>" & LocStringID("5442") & "</span>
</div>"
   End Function

   '*** POPUP 
   '******************************************************************************************************************************
   Private Shared _popupImages As SvgImageCollection
   ''' <summary>
   ''' Separate image collection for the popup templates. Its keys message_icon, message_close and
   ''' message_check exist only here, while attach, send and chat repeat keys of Images so that
   ''' templates using those names find them in either collection.
   ''' </summary>
   Friend Shared ReadOnly Property PopupImages As SvgImageCollection
      Get
         ' Like Images, it is built on the first read only. The three URI-based images go into a
         ' local collection before it is stored in the field.
         If _popupImages Is Nothing Then
            Dim sip As New SvgImageCollection
            sip.Add("message_icon", "image://svgimages/outlook inspired/glyph_message.svg")
            sip.Add("message_close", "image://svgimages/icon builder/actions_delete.svg")
            sip.Add("message_check", "image://svgimages/icon builder/actions_check.svg")
            _popupImages = sip

            _popupImages.Add("attach", C_ResIconsSVG.GetImageByName("Actions_Attach"))
            _popupImages.Add("send", C_ResIconsSVG.GetImageByName("actions_send"))
            _popupImages.Add("chat", "image://svgimages/outlook inspired/glyph_message.svg")
         End If
         Return _popupImages
      End Get
   End Property

   ''' <summary>
   ''' The header shows the item's ContextName when it has visible text, otherwise the caller's
   ''' pHeader. The Reply and Read captions come from the caller, while the chat button text is
   ''' localized here. The four element ids (closeButton, chatButton, readButton, replyButton) are
   ''' how the buttons can be told apart when handling the popup's element events.
   ''' </summary>
   Friend Shared Function GetPopupMessageHtml(pItem As MessageNGPopupItem, pHeader As String, pReply As String, pRead As String) As String
      'Template des Popups für eine neue Nachricht mit den Buttons Chat, Gelesen und Antworten.
      Dim sHeader As String = If(String.IsNullOrWhiteSpace(pItem.ContextName), pHeader, pItem.ContextName)
      ' The attachment marker is only an icon next to the header text. No attachment details
      ' appear in the popup.
      Dim sAttachment As String = If(pItem.HasAttachments, "<img src='attach' class='header-attach' title='Anhang$'/>", "")
      ' A footer line appears only for a positive count. Example: MoreCount 2 gives "+ 2 weitere
      ' ungelesene$", encoded as a whole.
      Dim sMore As String = If(pItem.MoreCount > 0, "<div class='more'>" & Encode(String.Format("+ {0} weitere ungelesene$", pItem.MoreCount)) & "</div>", "")
      ' The popup always draws an initials circle, never a picture. The initials come from the
      ' sender's name and the circle color from the sender's id, both via C_MessageNGAvatar.
      Dim sInitials As String = C_MessageNGAvatar.Initials(pItem.LastUserName)
      Return "<div class='container'>
    <div class='popup'>
        <div class='header'>
            <div class='header-caption'>
                <img src='message_icon' class='header-caption-icon'/>
                <div class='header-caption-text'>" & Encode(sHeader) & "</div>" & sAttachment & "
            </div>
            <div class='header-buttons'>
                <div id='closeButton' class='header-button'><img src='message_close' class='close-button'/></div>
            </div>
        </div>
        <div class='message'>
            <div class='avatar-container'>
                <div class='initials' style='background-color:" & C_MessageNGAvatar.GetColor(pItem.LastUserId) & ";'>" & Encode(sInitials) & "</div>
            </div>
            <div class='message-text-container'>
                <div class='message-caption'>" & Encode(pItem.LastUserName) & "<span class='time'>  " & Encode(C_MessageNG.FormatDatumLong(pItem.LastDatum)) & "</span></div>
                <div class='message-text'>" & Encode(PopupText(pItem.LastText)) & "</div>" & sMore & "
            </div>
        </div>
        <div class='buttons'>
            <div id='chatButton' class='button'><img src='chat' class='button-icon'/><div>" & LocStringID("5443") & "</div></div>
            <div id='readButton' class='button'><img src='message_check' class='button-icon'/><div>" & Encode(pRead) & "</div></div>
            <div id='replyButton' class='button primary'><img src='send' class='button-icon'/><div>" & Encode(pReply) & "</div></div>
        </div>
    </div>
</div>"
   End Function
   ''' <summary>
   ''' Makes the preview text fit the popup. Nothing becomes an empty string, surrounding whitespace
   ''' is trimmed, and anything longer than 300 characters is cut. Example: a 350-character message
   ''' becomes its first 300 characters plus "…", 301 in all, while exactly 300 characters stay
   ''' unchanged. The cut happens before encoding, so the encoded markup may be longer than 301
   ''' characters.
   ''' </summary>
   Private Shared Function PopupText(pText As String) As String
      'Kürzt die Nachrichten-Vorschau im Popup.
      Dim s As String = If(pText, "").Trim
      If s.Length <= 300 Then Return s
      Return s.Substring(0, 300) & "…"
   End Function

   ''' <summary>
   ''' Stylesheet for the new-message popup. The outer .container padding leaves room for the box
   ''' shadow of .popup. The message text uses pre-wrap, so line breaks the sender typed are kept.
   ''' </summary>
   Friend Const POPUP_MESSAGE_CSS As String = ".container { padding: 6px 14px 20px 14px; }
.popup {
    width: 362px;
    height: auto;
    padding: 4px;
    border-radius: 4px;
    box-shadow: 0px 8px 16px rgba(0,0,0,0.25);
    border: 1px solid @WindowText/0.2;
    display: flex;
    flex-direction: column;
    font-family: 'Segoe UI';
    text-align: center;
    justify-content: space-around;
    background-color: @Control;
    color: @ControlText;
    font-size: 10pt;
}
.header { display: flex; flex-direction: row; justify-content: space-between; font-family: 'Segoe UI Semibold'; }
.header-caption { padding: 10px 10px 0px 10px; display: flex; flex-direction: row; align-items: center; overflow-x: hidden; }
.header-caption-icon { width: 18px; height: 18px; min-width: 18px; }
.header-caption-text { padding-left: 10px; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }
.header-attach { width: 16px; height: 16px; min-width: 16px; margin-left: 8px; opacity: 0.7; }
.header-buttons { display: flex; flex-direction: row; padding: 5px 2px 0px 0px; }
.header-button { padding: 5px; border-radius: 2px; align-self: center; }
.header-button:hover { background-color: @HotTrackedColor/0.9; }
.header-button:active { background-color: @HotTrackedColor/0.6; }
.close-button { width: 18px; height: 18px; }
.message { display: flex; flex-direction: row; align-items: flex-start; }
.avatar-container { padding: 12px 0px 0px 12px; }
.initials {
    width: 36px; height: 36px; min-width: 36px;
    border-radius: 18px;
    color: #FFFFFF;
    font-size: 13px;
    font-weight: bold;
    display: flex; justify-content: center; align-items: center;
}
.message-text-container { text-align: left; padding: 10px; flex-grow: 1; overflow-x: hidden; }
.message-caption { font-size: 10.5pt; font-family: 'Segoe UI Semibold'; }
.time { font-family: 'Segoe UI'; font-size: 9pt; color: @DisabledText; }
.message-text { overflow-wrap: anywhere; white-space: pre-wrap; }
.more { margin-top: 4px; font-size: 9pt; color: @DisabledText; }
.buttons {
    display: flex; flex-direction: row; justify-content: flex-end;
    margin: 4px 8px 0px 8px;
    padding: 10px 0px 8px 0px;
    border-top: solid 1px @WindowText/0.1;
}
.button {
    display: flex; flex-direction: row; align-items: center;
    margin-left: 8px;
    padding: 5px 10px;
    border-radius: 4px;
    border: solid 1px @WindowText/0.12;
    background-color: @Window;
    color: @WindowText;
    font-size: 9pt;
}
.button:hover { background-color: @HotTrackedColor/0.9; color: @HotTrackedForeColor; }
.button:active { background-color: @HotTrackedColor/0.6; }
.button-icon { width: 16px; height: 16px; min-width: 16px; margin-right: 6px; }
.primary { background-color: @Highlight; color: @HighlightText; border: solid 1px @Highlight; font-family: 'Segoe UI Semibold'; }
.primary:hover { background-color: @Highlight/0.85; color: @HighlightText; }
.primary:active { background-color: @Highlight/0.7; }"

   ''' <summary>
   ''' Builds a plain notification with a caption and shortened text, and only a close button. Its
   ''' images message_check and message_close exist only in PopupImages, so this markup needs that
   ''' collection.
   ''' </summary>
   Friend Shared Function GetPopupNotificationHtml(pCaption As String, pText As String) As String
      Return "<div class='container'>
    <div class='popup'>
        <div class='stripe'></div>
        <div class='content'>
            <div class='icon-container'><img class='icon' src='message_check'/></div>
            <div class='message'>
                <div class='caption'>" & Encode(pCaption) & "</div>
                <div class='text'>" & Encode(PopupText(pText)) & "</div>
            </div>
            <div id='closeButton' class='close-button'><img class='close-icon' src='message_close'/></div>
        </div>
    </div>
</div>"
   End Function

   ''' <summary>
   ''' The popup has no left border; the 3px .stripe stands in for it, with matching rounded corners
   ''' on the left.
   ''' </summary>
   Friend Const POPUP_NOTIFICATION_CSS As String = ".container { width: 378px; height: auto; padding: 7px 12px 12px 7px; }
.popup {
    background-color: @Window/0.95;
    border-radius: 6px;
    border-style: solid;
    border-width: 1px 1px 1px 0px;
    box-shadow: 2px 2px 12px @Black/0.2;
    border-color: @Black/0.3;
    display: flex;
    flex-direction: row;
}
.content { width: 100%; display: flex; flex-direction: row; align-items: center; background-color: @Black/0.015; }
.stripe { width: 3px; background-color: @Black/0.8; height: 100%; border-radius: 6px 0px 0px 6px; }
.message { display: flex; flex-direction: column; flex-grow: 1; padding: 8px; font-family: 'Segoe UI'; color: @WindowText; }
.icon-container { padding: 8px; }
.icon { width: 22px; height: 22px; }
.caption { font-size: 11pt; font-weight: bold; padding: 6px; }
.text { font-size: 10.5pt; padding: 0px 6px 6px 6px; overflow-wrap: anywhere; }
.close-button { padding: 8px; border-radius: 4px 0px 0px 4px; }
.close-button:hover { background-color: @Black/0.1; }
.close-button:active { background-color: @Black/0.2; }
.close-icon { width: 22px; height: 22px; }"

   '*** HEADER (Buttons: Members, User-Details, Clear-Chat)
   Private Const TOOLBAR_HTML As String = "<div class='toolBar'>
    {AVATAR}
    <div id='title' class='contactTitle'>
        <div class='contactName'>${Name}</div>
        <div class='sub'>${SubTitle}</div>
    </div>
    {USER_BUTTONS}
    <div class='spacer'></div>
    <div class='buttonPanel'>
        {MEMBERS}
        {CLEAR}
        <img id='btnRefresh' src='refresh' class='button' title='Aktualisieren$'/>
    </div>
</div>"

   ''' <summary>
   ''' Toolbar eines echten Chats.
   ''' </summary>
   ''' <param name="pChat">Chat, für den die Toolbar angezeigt werden soll.</param>
   ''' <param name="pAllowOpenAufgabe">True, wenn der Zugriff auf die Aufgabe zulässig ist.</param>
   Friend Shared Function GetToolbarHtml(pChat As MessageNGChatItem, Optional pAllowOpenAufgabe As Boolean = False) As String
      'Template für die Toolbar eines echten Chats.
      '*** Avatar
      Dim sAvatar As String
      If pChat IsNot Nothing AndAlso pChat.Avatar IsNot Nothing Then
         sAvatar = "<img id='avatar' src='${Avatar}' class='avatar'/>"
      Else
         ' The null-conditional access yields Nothing for a missing chat, so If picks #808080 in
         ' that case too.
         Dim sColor As String = If(pChat?.AvatarColor, "#808080")
         sAvatar = "<div id='avatar' class='initials' style='background-color:" & sColor & ";'>${Initials}</div>"
      End If

      '*** Buttons: user-buttons (direct), members (group), task (aufgabe), clear (direct, saved chat only)
      Dim sUserButtons As String
      ' Direct chats get the phone and info buttons in a separate userButtons group, set off from
      ' the title by a left border.
      Dim bIsDirect As Boolean = (pChat IsNot Nothing AndAlso pChat.Typ = MessageNGChatTyp.Direkt)
      If bIsDirect Then
         sUserButtons = "<div class='userButtons'>
        <img id='btnPhone' src='phone' class='button' title='" & LocStringID("5444") & "'/>
        <img id='btnInfo' src='info' class='button' title='" & LocStringID("5445") & "'/>
    </div>"
      Else
         sUserButtons = ""
      End If

      ' The trash button needs both a direct chat and a non-zero ChatId. Example: a direct chat
      ' with ChatId 0 shows phone and info, but no trash button.
      Dim sClear As String = If(bIsDirect AndAlso pChat.ChatId <> 0, "<img id='btnClear' src='trash' class='button' title='" & LocStringID("5446") & "'/>", "")
      Dim sMember As String = If(pChat IsNot Nothing AndAlso pChat.Typ = MessageNGChatTyp.Gruppe, "<img id='btnMembers' src='members' class='button' title='" & LocStringID("5447") & "'/>", "")
      ' For task chats, when the caller allows it, the task button takes the {MEMBERS} slot.
      ' Example: an Aufgabe chat with pAllowOpenAufgabe False shows only the refresh button in the
      ' right panel.
      If pAllowOpenAufgabe AndAlso pChat IsNot Nothing AndAlso pChat.Typ = MessageNGChatTyp.Aufgabe Then
         sMember = "<img id='btnAufgabe' src='task' class='button' title='" & LocStringID("5448") & "'/>"
      End If

      '*** HTML
      Return TOOLBAR_HTML.Replace("{AVATAR}", sAvatar).Replace("{MEMBERS}", sMember).Replace("{USER_BUTTONS}", sUserButtons).Replace("{CLEAR}", sClear)
   End Function

   ''' <summary>
   ''' Stylesheet for chat toolbars. The .spacer's flex-grow pushes .buttonPanel to the right edge,
   ''' while .contactTitle may shrink and cut long names with an ellipsis.
   ''' </summary>
   Friend Const TOOLBAR_CSS As String = ".toolBar {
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
.button:disabled { opacity: 0.25; }"

   ''' <summary>
   ''' Only a picture or an initials circle, the title bindings and one button with id btnOpenChat
   ''' are shown. pChat must not be Nothing, because its Avatar is read without a check.
   ''' </summary>
   Friend Shared Function GetReplyToolbarHtml(pChat As MessageNGChatItem) As String
      'Toolbar, wenn direkt in einem Popup geantwortet wird. Hier wird nur eine Möglichkeit, zum Chat zu wechseln, angeboten.
      Dim sAvatar As String
      If pChat.Avatar IsNot Nothing Then
         sAvatar = "<img src='${Avatar}' class='avatar'/>"
      Else
         sAvatar = "<div class='initials' style='background-color:" & If(pChat.AvatarColor, "#808080") & ";'>${Initials}</div>"
      End If
      Return "<div class='toolBar'>
    " & sAvatar & "
    <div class='title'>
        <div class='contactName'>${Name}</div>
        <div class='sub'>${SubTitle}</div>
    </div>
    <div id='btnOpenChat' class='openChat'><img src='chat' class='openChatIcon'/><div>" & LocStringID("5443") & "</div></div>
</div>"
   End Function

   ''' <summary>
   ''' Defines only the open-chat button. The .toolBar, .title, .contactName, .sub and avatar
   ''' classes used by GetReplyToolbarHtml are defined in TOOLBAR_CSS, not here.
   ''' </summary>
   Friend Const REPLY_TOOLBAR_CSS As String = "
.openChat {
    display: flex; flex-direction: row; align-items: center;
    padding: 6px 10px;
    border-radius: 4px;
    border: solid 1px @WindowText/0.12;
    font-size: 12px;
}
.openChat:hover { background-color: @HotTrackedColor/0.9; color: @HotTrackedForeColor; }
.openChatIcon { width: 16px; height: 16px; margin-right: 6px; }"

   '*** CONTACT (Kontakt-Info)
   Private Const CONTACT_CSS As String = ".shadow {
    margin: 4px 16px 20px 16px;
    border-radius: 8px;
    box-shadow: 0px 8px 16px rgba(0,0,0,0.15);
}
.card {
    background-color: @Window;
    color: @WindowText;
    width: 280px;
    padding: 24px 16px 12px 16px;
    border-radius: 8px;
    border: solid 1px @WindowText/0.12;
    display: flex; flex-direction: column; align-items: center;
}
.photo { width: 96px; height: 96px; min-width: 96px; border-radius: 48px; border: 1px solid @WindowText/0.1; margin-bottom: 12px; }
.photoInitials {
    width: 96px; height: 96px; min-width: 96px;
    border-radius: 48px;
    margin-bottom: 12px;
    color: #FFFFFF;
    font-size: 32px;
    font-weight: bold;
    display: flex; justify-content: center; align-items: center;
}
.name { font-size: 18px; line-height: 24px; text-align: center; }
.sub { font-size: 11px; color: @DisabledText; margin-top: 2px; }
.separator { align-self: stretch; height: 1px; background-color: @WindowText/0.1; margin: 16px 0px 8px 0px; }
.rows { align-self: stretch; display: flex; flex-direction: column; }
.row { display: flex; flex-direction: row; align-items: center; padding: 6px 8px; border-radius: 6px; }
.row:hover { background-color: @HotTrackedColor/0.4; }
.rowIcon { width: 18px; height: 18px; min-width: 18px; margin-right: 12px; opacity: 0.6; }
.rowText { display: flex; flex-direction: column; overflow-x: hidden; }
.link { font-size: 13px; color: {LINK}; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }
.row:hover .link { text-decoration: underline; }
.label { font-size: 11px; color: @DisabledText; }
.empty { font-size: 12px; color: @DisabledText; padding: 8px; text-align: center; }"

   ''' <summary>
   ''' The card shows a 96px picture or initials, name and subtitle, then one row per contact
   ''' channel. Rows are built first so that the empty-state text can be chosen when no rows exist.
   ''' </summary>
   Friend Shared Function GetContactHtml(pContact As MessageNGContactItem) As String
      'Template für eine Kontakt-Info (Card).
      Dim sPhoto As String
      If pContact.Avatar IsNot Nothing Then
         sPhoto = "<img src='${Avatar}' class='photo'/>"
      Else
         sPhoto = "<div class='photoInitials' style='background-color:" & If(pContact.AvatarColor, "#808080") & ";'>" & Encode(pContact.Initials) & "</div>"
      End If

      Dim sRows As New Text.StringBuilder
      ' The email row comes first and only when HasEmail is set. Its id lnkMail identifies the row
      ' when handling clicks.
      If pContact.HasEmail Then
         sRows.Append(GetContactRowHtml("lnkMail", "mail", pContact.Email, "E-Mail$"))
      End If
      ' Phone rows are numbered by their index in Phones. Example: an email and two phones give
      ' the rows lnkMail, lnkPhone_0 and lnkPhone_1, and lnkPhone_1 maps back to
      ' pContact.Phones(1).
      For i As Integer = 0 To pContact.Phones.Count - 1
         sRows.Append(GetContactRowHtml("lnkPhone_" & i, "phone", pContact.Phones(i).Number, pContact.Phones(i).Label))
      Next
      ' No email and no phones leaves the builder empty. In that case one localized empty-state
      ' line is shown instead.
      If sRows.Length = 0 Then
         sRows.Append("<div class='empty'>" & LocStringID("5449") & "</div>")
      End If

      Return "<div class='shadow'>
    <div class='card'>
        " & sPhoto & "
        <div class='name'>" & Encode(pContact.Name) & "</div>
        <div class='sub'>" & Encode(pContact.SubTitle) & "</div>
        <div class='separator'></div>
        <div class='rows'>" & sRows.ToString & "</div>
    </div>
</div>"
   End Function
   ''' <summary>
   ''' pIcon is used unencoded as the image key, so it must be a key from the image collection such
   ''' as 'mail' or 'phone'. pText and pLabel are encoded.
   ''' </summary>
   Private Shared Function GetContactRowHtml(pId As String, pIcon As String, pText As String, pLabel As String) As String
      Return "
            <div id='" & pId & "' class='row'>
                <img src='" & pIcon & "' class='rowIcon'/>
                <div class='rowText'>
                    <div class='link'>" & Encode(pText) & "</div>
                    <div class='label'>" & Encode(pLabel) & "</div>
                </div>
            </div>"
   End Function
   Friend Shared Function GetContactCss() As String
      'Linkfarbe (wird im Theme der aktuellen App anders eingesetzt)
      Dim cHyperlink As System.Drawing.Color = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Hyperlink
      Dim sHyperlink As String = If(cHyperlink.IsEmpty, "@Highlight", System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromArgb(cHyperlink.ToArgb)))
      Return CONTACT_CSS.Replace("{LINK}", sHyperlink)
   End Function


   '*** MESSAGE
   Friend Const MESSAGE_HTML As String = "<div class='message'>
    <div id='avatar' class='avatar-container'>
        <img id='avatarImg' class='avatar' src='${Avatar}'/>
        <div id='avatarInitials' class='initials'>${Initials}</div>
    </div>
    <div class='container'>
        <div id='name' class='name'>${UserName}</div>
        <div class='textAndMore'>
            <div class='bubble'><div class='text'>${Text}</div>{ATTACH}</div>
            <img id='btnMore' class='more' src='more'/>
        </div>
        <div id='sent' class='sent'>${StatusText}</div>
    </div>
</div>"

   ''' <summary>
   ''' Own messages use MY_MESSAGE_HTML, which has no avatar and no name, and everyone else's use
   ''' MESSAGE_HTML. Both templates must keep the {ATTACH} placeholder, because it is always
   ''' replaced, with attachments or with nothing.
   ''' </summary>
   Friend Shared Function GetMessageHtml(pMessage As MessageNGItem, Optional pWithMenu As Boolean = True) As String
      'Template für eine Nachricht. Die Nachricht kann Attachments enthalten
      Dim sMessage As String = If(pMessage.IsOwn, MY_MESSAGE_HTML, MESSAGE_HTML)
      ' The menu button is removed by matching its exact tag text. If the img tag in MESSAGE_HTML
      ' or MY_MESSAGE_HTML is edited, this Replace silently finds nothing and the button stays.
      If Not pWithMenu Then
         'Ohne Menü-Button
         sMessage = sMessage.Replace("<img id='btnMore' class='more' src='more'/>", "")
      End If

      ' Without attachments the placeholder is simply removed, so no empty attachments container
      ' is left in the bubble.
      If pMessage.Attachments.Count = 0 Then
         Return sMessage.Replace("{ATTACH}", "")
      End If
      ' Each attachment becomes a clickable tile whose id carries the attachment's Id. Example: Id
      ' 7 named "a.pdf" gives id 'att_7', with the name both as tooltip and as visible text. Name
      ' and SizeText are encoded.
      Dim sAttachments As String = String.Join("", pMessage.Attachments.Select(Function(a) "<div id='att_" & a.Id & "' class='att' title='" & Encode(a.Name) & "'><img src='file' class='attIcon'/><div class='attBody'><div class='attName'>" & Encode(a.Name) & "</div><div class='attSize'>" & Encode(a.SizeText) & "</div></div></div>"))
      Return sMessage.Replace("{ATTACH}", "<div class='attachments'>" & sAttachments & "</div>")
   End Function
   ''' <summary>
   ''' Stylesheet for other users' messages. The 96px right padding keeps their bubbles off the
   ''' right side, and the bubble's sharp top-left corner points toward the avatar. The menu image
   ''' stays invisible until its row is hovered.
   ''' </summary>
   Friend Const MESSAGE_CSS As String = ".message {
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
.attSize { font-size: 11px; color: @DisabledText; }"

   ''' <summary>
   ''' Own messages have no avatar and no name, and the menu button comes before the bubble, so it
   ''' sits on the bubble's left.
   ''' </summary>
   Friend Const MY_MESSAGE_HTML As String = "<div class='message'>
    <div class='textAndMore'>
        <img id='btnMore' class='more' src='more'/>
        <div class='bubble'><div class='text'>${Text}</div>{ATTACH}</div>
    </div>
    <div id='sent' class='sent'>${StatusText}</div>
</div>"
   ''' <summary>
   ''' Mirrors MESSAGE_CSS for own messages: a column aligned to the right edge, the 96px padding on
   ''' the left, the sharp corner at top right, and a bubble in the hot-tracked color.
   ''' </summary>
   Friend Const MY_MESSAGE_CSS As String = ".message {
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
.attSize { font-size: 11px; color: @DisabledText; }"

   '*** ATTACHMENT
   Private Const ATTACH_CSS As String = "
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
.attSize { font-size: 11px; color: @DisabledText; }"

   '*** LEERE MESSAGE-AREA
   Friend Const NO_MESSAGES_CSS As String = ".noMessages {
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
.header { color: @ControlText; font-size: 14px; }"

   ''' <summary>
   ''' Both lines are localized at run time, so this is a property, like NO_CHAT_HTML.
   ''' </summary>
   Friend Shared ReadOnly Property NO_MESSAGES_HTML As String
      Get
         Return "<div class='noMessages'>
    <span class='header'>" & LocStringID("5450") & "</span>
    <span>" & LocStringID("5451") & "</span>
</div>"
      End Get
   End Property

   Friend Shared ReadOnly Property NO_CHAT_HTML As String
      Get
         Return "<div class='noMessages'>
    <span class='header'>" & LocStringID("5452") & "</span>
    <span>" & LocStringID("5453") & "</span>
</div>"
      End Get
   End Property

   '*** PENDING (Attachments)
   Friend Shared Function GetPendingHtml(pFiles As IList(Of MessageNGPendingFile)) As String
      'Template der Attachments, die noch nicht verschickt sind (aber bereits gedropt wurden)
      Dim sFiles As New Text.StringBuilder
      For i As Integer = 0 To pFiles.Count - 1
         sFiles.Append("<div class='att' title='" & Encode(pFiles(i).Name) & "'><img src='file' class='attIcon'/><div class='attName'>" & Encode(pFiles(i).Name) & "</div><img id='rem_" & i & "' src='close' class='remove' title='" & LocStringID("5454") & "'/></div>")
      Next
      Return "<div class='pending'><div class='attachments'>" & sFiles.ToString & "</div></div>"
   End Function
   ''' <summary>
   ''' Pending tiles are smaller than sent attachment tiles, with a 20px icon and no size line, and
   ''' they have a hoverable remove button.
   ''' </summary>
   Friend Const PENDING_CSS As String = ".pending { padding: 4px 16px 4px 16px; background-color: @Control; }
.attachments { display: flex; flex-direction: row; flex-wrap: wrap; }
.att {
    display: flex; flex-direction: row; align-items: center;
    max-width: 260px;
    padding: 4px 4px 4px 8px;
    margin: 4px 8px 0px 0px;
    border-radius: 6px;
    border: solid 1px @WindowText/0.2;
    background-color: @Window;
    color: @WindowText;
}
.attIcon { width: 20px; height: 20px; min-width: 20px; margin-right: 6px; }
.attName { font-size: 12px; overflow-x: hidden; text-overflow: ellipsis; white-space: nowrap; }
.remove { width: 12px; height: 12px; min-width: 12px; padding: 4px; margin-left: 4px; opacity: 0.5; }
.remove:hover { border-radius: 4px; background-color: @Control; opacity: 1; }"

   '*** TYPING
   Friend Const TYPING_CSS As String = ".typingBox { padding: 0px 16px 16px 16px; background-color: @Control; }
.container {
    background-color: @Window;
    color: @WindowText;
    display: flex;
    flex-direction: row;
    align-items: center;
    padding: 4px 8px;
    border-style: solid;
    border-color: @WindowText/0.2;
    border-width: 1px;
    border-radius: 8px 8px 0px 8px;
}
.message { max-height: 120px; flex-grow: 1; margin: 0 4px; }
.separator { width: 1px; height: 32px; background-color: @WindowText/0.1; margin: 4px 8px; }
.button { width: 20px; height: 20px; padding: 6px; opacity: 0.5; }
.button:hover { border-radius: 4px; background-color: @Control; opacity: 1; }
.button:disabled { opacity: 0.25; background-color: #00000000; }"

   ''' <summary>
   ''' The full input row, with attach button, text input named messageEdit, and send button. The
   ''' send title is localized, so this is a property.
   ''' </summary>
   Friend Shared ReadOnly Property TYPING_HTML As String
      Get
         Return "<div class='typingBox'>
    <div class='container'>
        <img id='btnAttach' src='attach' class='button' title='Anhang$'/>
        <input name='messageEdit' class='message'/>
        <div class='separator'></div>
        <img id='btnSend' src='send' class='button' title='" & LocStringID("5455") & "'/>
    </div>
</div>"
      End Get
   End Property

   ''' <summary>
   ''' The reply variant, used in popups, has no attach button, and its input is named meText
   ''' instead of messageEdit. It keeps the btnSend id, so both variants share the same send button
   ''' id.
   ''' </summary>
   Friend Shared ReadOnly Property REPLY_TYPING_HTML As String
      Get
         Return "<div class='typingBox'>
    <div class='container'>
        <input name='meText' class='message'/>
        <div class='separator'></div>
        <img id='btnSend' src='send' class='button' title='" & LocStringID("5455") & "'/>
    </div>
</div>"
      End Get
   End Property

End Class
