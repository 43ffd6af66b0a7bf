' Written for the build from its callers (ucAIChat, ucAIChatFile, ucAIAssistantChat, F_AI_Assistant): the HTML
' template styles of the chat controls. Each holds a template (Html) and its CSS (Css); Apply fills an
' HtmlTemplate, or the HtmlTemplate of a control or popup, with them. The element ids and placeholders are the
' ones the controls' code handles (btnSend, btnRemove, btnAttach, miCopy..., ${Text}, ${Status}, {SYSCLASS},
' {TITLE}, {HINT}, {ITEMS}, {ATTACH_TITLE}, {ATTACHMENTS}).
Imports DevExpress.Utils.Html

Public MustInherit Class ChatHtmlStyle
    Public MustOverride ReadOnly Property Html As String
    Public MustOverride ReadOnly Property Css As String

    ''' <summary>
    ''' Accepts an HtmlTemplate directly or any object with an HtmlTemplate property, and quietly
    ''' ignores Nothing. A new style only has to override the two strings, because this is how they
    ''' reach a control.
    ''' </summary>
    Public Sub Apply(pTarget As Object)
        If pTarget Is Nothing Then Return
        Dim xTemplate As HtmlTemplate = TryCast(pTarget, HtmlTemplate)
        ' This member access is late-bound, so it is resolved at run time. An object with no
        ' HtmlTemplate member therefore raises an exception here instead of failing at compile
        ' time.
        If xTemplate Is Nothing Then xTemplate = pTarget.HtmlTemplate
        ' The markup and its CSS are set in one call, replacing whatever the target held before.
        xTemplate.Set(Html, Css)
    End Sub
End Class

Public Class MessageStyle
    Inherits ChatHtmlStyle
    Public Overrides ReadOnly Property Html As String = "<div class='message incoming'><div class='bubble'>${Text}</div></div>"
    ''' <summary>
    ''' The @ names are color names that the DevExpress template engine resolves, so no fixed color
    ''' values are written here.
    ''' </summary>
    Public Overrides ReadOnly Property Css As String = ".message{padding:6px 12px;} .incoming .bubble{background-color:@Control;border-radius:8px;padding:8px;}"
End Class

Public Class MyMessageStyle
    Inherits ChatHtmlStyle
    Public Overrides ReadOnly Property Html As String = "<div class='message mine'><div class='bubble'>${Text}</div></div>"
    ''' <summary>
    ''' Unlike the incoming style, .mine aligns the bubble to the end, which places the user's own
    ''' messages on the opposite side.
    ''' </summary>
    Public Overrides ReadOnly Property Css As String = ".message{padding:6px 12px;} .mine{align-items:flex-end;} .mine .bubble{background-color:@Highlight;color:@HighlightText;border-radius:8px;padding:8px;}"
End Class

Public Class TypingBoxStyle
    Inherits ChatHtmlStyle
    ''' <summary>
    ''' &amp;gt; is the escaped &gt; character shown as the send button's label.
    ''' </summary>
    Public Overrides ReadOnly Property Html As String = "<div class='typingbox'><input name='messageEdit' class='input'/><div id='btnRemove' class='button'>x</div><div id='btnSend' class='button'>&gt;</div></div>"
    Public Overrides ReadOnly Property Css As String = ".typingbox{display:flex;flex-direction:row;padding:8px;} .input{flex-grow:1;} .button{padding:4px 8px;}"
End Class

Public Class ContextMenuStyle
    Inherits ChatHtmlStyle
    Public Overrides ReadOnly Property Html As String = "<div class='container'><div class='shadow'><div class='menu'><div id='miCopySelectedText' class='menuItem'>Copy</div><div id='miCopyMessage' class='menuItem'>Copy message</div></div></div></div>"
    Public Overrides ReadOnly Property Css As String = ".menu{background-color:@Window;border:1px solid @ControlDark;} .menuItem{padding:4px 12px;} .menuItem:hover{background-color:@Highlight;}"
End Class

Public Class NoMessagesStyle
    Inherits ChatHtmlStyle
    Public Overrides ReadOnly Property Html As String = "<div class='nomessages'>-</div>"
    Public Overrides ReadOnly Property Css As String = ".nomessages{padding:24px;color:@GrayText;text-align:center;}"
End Class

Public Class MessageAIStyle
    Inherits ChatHtmlStyle
    ''' <summary>
    ''' The markup is the same as MessageStyle's. The extra classes match no element in it, so they
    ''' only style markup carried in through ${Text}.
    ''' </summary>
    Public Overrides ReadOnly Property Html As String = "<div class='message incoming'><div class='bubble'>${Text}</div></div>"
    Public Overrides ReadOnly Property Css As String = ".message{padding:6px 12px;} .incoming .bubble{background-color:@Control;border-radius:8px;padding:8px;} .pre{font-family:Consolas;} .code{font-family:Consolas;} .quote{padding-left:8px;} .rule{height:1px;background-color:@ControlDark;} .aipdf-btn{padding:4px 8px;}"
End Class

Public Class MyMessageAIStyle
    Inherits ChatHtmlStyle
    Public Overrides ReadOnly Property Html As String = "<div class='message mine'><div class='bubble'>${Text}</div></div>"
    ''' <summary>
    ''' There is no .mine flex-end rule here, so this bubble keeps the default alignment, unlike
    ''' MyMessageStyle.
    ''' </summary>
    Public Overrides ReadOnly Property Css As String = ".message{padding:6px 12px;} .mine .bubble{background-color:@Highlight;color:@HighlightText;border-radius:8px;padding:8px;}"
End Class

Public Class SystemMessageStyle
    Inherits ChatHtmlStyle
    ''' <summary>
    ''' {SYSCLASS} sits inside the class attribute, so whatever replaces it adds classes to the
    ''' message root. The .aiprog classes appear nowhere in this markup and only style content
    ''' inserted as status or text.
    ''' </summary>
    Public Overrides ReadOnly Property Html As String = "<div class='message system {SYSCLASS}'><div class='status'>${Status}</div><div class='bubble'>${Text}</div></div>"
    Public Overrides ReadOnly Property Css As String = ".message{padding:6px 12px;} .system .bubble{color:@GrayText;padding:6px;} .aiprog-head{font-weight:bold;} .aiprog-step{padding:2px 0;} .aiprog-now{padding:2px 0;}"
End Class

Public Class TypingBoxAIStyle
    Inherits ChatHtmlStyle
    ''' <summary>
    ''' The attachment strip sits above the .row that holds the button images and the input.
    ''' .attchip matches nothing here and only styles the chips that replace {ATTACHMENTS}.
    ''' </summary>
    Public Overrides ReadOnly Property Html As String = "<div class='typingbox'><div class='attachments'>{ATTACHMENTS}</div><div class='row'><img id='btnAttach' src='Attach' class='button' title='{ATTACH_TITLE}'/><input name='messageEdit' class='input'/><div id='btnRemove' class='button'>x</div><div id='btnSend' class='button'>&gt;</div></div></div>"
    Public Overrides ReadOnly Property Css As String = ".typingbox{padding:8px;} .row{display:flex;flex-direction:row;} .input{flex-grow:1;} .button{padding:4px 8px;} .attchip{display:inline-block;padding:2px 6px;}"
End Class

Public Class NoMessagesAIStyle
    Inherits ChatHtmlStyle
    ''' <summary>
    ''' Apply passes {TITLE} and {HINT} through unchanged, so they stay as literal text in the
    ''' template until something replaces them there.
    ''' </summary>
    Public Overrides ReadOnly Property Html As String = "<div class='nomessages'><div class='title'>{TITLE}</div><div class='hint'>{HINT}</div></div>"
    Public Overrides ReadOnly Property Css As String = ".nomessages{padding:24px;text-align:center;} .title{font-weight:bold;} .hint{color:@GrayText;}"
End Class

Public Class SessionsStyle
    Inherits ChatHtmlStyle
    Public Overrides ReadOnly Property Html As String = "<div class='sessions'><div class='sesshead'>{TITLE}</div>{ITEMS}</div>"
    ''' <summary>
    ''' Only .sessions and .sesshead occur in this markup. The item, active, column, meta and empty
    ''' classes style the entries that replace {ITEMS}.
    ''' </summary>
    Public Overrides ReadOnly Property Css As String = ".sessions{padding:4px;} .sesshead{font-weight:bold;padding:4px;} .sessitem{display:flex;flex-direction:row;padding:4px;} .sessactive{background-color:@Highlight;} .sesscol{flex-grow:1;} .sessmeta{color:@GrayText;} .sessempty{color:@GrayText;padding:4px;}"
End Class
