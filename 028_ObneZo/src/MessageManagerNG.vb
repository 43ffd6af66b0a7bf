' Shows chat messages and notifications as HTML alert popups at the top right of a parent form,
' through one shared instance created by Initialize. A five-second timer reads a stamp from
' C_MessageNG, at most every ten seconds unless a reload is pending, and reloads the popup items
' when the stamp changes. A reload closes open message popups whose item vanished or changed
' signature, and each tick then shows at most one item that is not yet open. BeforeFormShow fills
' each popup's template by item kind, and clicks on its close, reply, chat or read elements close
' the popup and mostly request a reload. Pause closes all popups and stops the ticks from working
' until Resume.
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.Utils.Html
Imports LanviVo
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore

Public Class MessageManagerNG

    ''' <summary>
    ''' Timer interval; each tick opens at most one new popup.
    ''' </summary>
    Private Const TICK_SECONDS As Integer = 5
    ''' <summary>
    ''' Minimum gap between stamp reads while no reload is pending.
    ''' </summary>
    Private Const STAMP_SECONDS As Integer = 10
    ''' <summary>
    ''' How long a popup dismissed with its close button is kept from reappearing.
    ''' </summary>
    Private Const RETURN_SECONDS As Integer = 120

    ''' <summary>
    ''' The single live instance; the tick handler restarts its timer only while it still is this
    ''' instance.
    ''' </summary>
    Private Shared _instance As MessageManagerNG

    Private ReadOnly _parent As Form
    Private WithEvents _timer As New Timer With {
        .Interval = TICK_SECONDS * 1000
    }
    Private WithEvents _alert As AlertControl
    Private ReadOnly _colString As Collection
    Private _items As New List(Of MessageNGPopupItem)
    ''' <summary>
    ''' Item key mapped to the time its popup was dismissed with the close button; Reload drops keys
    ''' no longer in the loaded list.
    ''' </summary>
    Private ReadOnly _closedAt As New Dictionary(Of String, Date)
    Private _stamp As String
    Private _lastStampCheck As Date = Date.MinValue
    ''' <summary>
    ''' Starts True so the first tick reads the stamp and loads the items whatever the stamp
    ''' compares to.
    ''' </summary>
    Private _reloadPending As Boolean = True
    Private _isPaused As Boolean
    ''' <summary>
    ''' Set by RunAction while a reply or chat form runs, so ticks do nothing meanwhile.
    ''' </summary>
    Private _isBusy As Boolean

    Private Sub New(ByVal pParent As Form)
        _parent = pParent
        ' Localized strings read later by key: 4503, 4511 and 4512 label the message buttons, 4518
        ' is the notification caption format.
        _colString = C_Loc.LoadColString(0, "4503,4511,4512,4518", "")
        ' Popups close by themselves after 300000 ms.
        _alert = New AlertControl() With {
                .FormLocation = AlertFormLocation.TopRight,
                .AutoFormDelay = CInt(TimeSpan.FromMinutes(5).TotalMilliseconds)
            }
        _alert.HtmlImages = C_MessageNGTemplates.PopupImages
        ' Base template with empty content; BeforeFormShow replaces each popup's template with the
        ' HTML for its own item.
        Dim theTemplate As DevExpress.Utils.Html.HtmlTemplate = New DevExpress.Utils.Html.HtmlTemplate()
        C_MessageNGTemplates.Apply(theTemplate, C_MessageNGTemplates.GetPopupNotificationHtml("", ""),
            ".container { width: 378px; height: auto; padding: 7px 12px 12px 7px; }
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
.close-icon { width: 22px; height: 22px; }")
        _alert.HtmlTemplates.Add(theTemplate)
    End Sub

    ''' <summary>
    ''' Marshals to the UI thread via BeginInvoke. Only the first call creates the instance and
    ''' starts its timer; later calls do nothing, even with another form, so ReInitialize is needed
    ''' to switch forms.
    ''' </summary>
    Public Shared Sub Initialize(ByVal pParentForm As Form)
        If pParentForm Is Nothing OrElse pParentForm.IsDisposed Then Exit Sub
        If pParentForm.InvokeRequired Then
            pParentForm.BeginInvoke(New Action(Of Form)(AddressOf Initialize), pParentForm)
            Exit Sub
        End If
        If _instance Is Nothing Then
            _instance = New MessageManagerNG(pParentForm)
            _instance._timer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Shuts down the old instance (timer stopped and disposed, popups closed) before a new one is
    ''' built for the given form.
    ''' </summary>
    Public Shared Sub ReInitialize(ByVal pParentForm As Form)
        If pParentForm Is Nothing OrElse pParentForm.IsDisposed Then Exit Sub
        If pParentForm.InvokeRequired Then
            pParentForm.BeginInvoke(New Action(Of Form)(AddressOf ReInitialize), pParentForm)
            Exit Sub
        End If
        If _instance IsNot Nothing Then
            _instance.Shutdown()
            _instance = Nothing
        End If
        Initialize(pParentForm)
    End Sub

    ''' <summary>
    ''' Keeps the loaded items; ticks return early while paused.
    ''' </summary>
    Public Shared Sub Pause()
        If _instance Is Nothing Then Exit Sub
        _instance._isPaused = True
        _instance.CloseAllAlerts()
    End Sub

    ''' <summary>
    ''' Forces a stamp read and reload on the next tick, so changes made while paused are picked up.
    ''' </summary>
    Public Shared Sub [Resume]()
        If _instance Is Nothing Then Exit Sub
        _instance._isPaused = False
        _instance._reloadPending = True
    End Sub

#Region " Timer "

    Private Sub _timer_Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        ' Skipped ticks leave the timer running, so the check repeats after five seconds.
        If _isPaused OrElse _isBusy OrElse C_Data.TransactionIsActive OrElse _parent.IsDisposed Then Exit Sub
        ' Stopping the timer keeps the next tick from running while the stamp read, load or show
        ' is in progress; Finally restarts it.
        _timer.Stop()
        Try
            Dim theCheckStamp As Boolean = True
            ' Example: last check 12:00:00, tick at 12:00:05 gives 5 s < 10, so no stamp read; the
            ' tick at 12:00:10 reads it.
            If Not _reloadPending Then
                Dim theElapsed As TimeSpan = Now - _lastStampCheck
                If theElapsed.TotalSeconds < STAMP_SECONDS Then theCheckStamp = False
            End If
            If theCheckStamp Then
                _lastStampCheck = Now
                Dim theStamp As String = C_MessageNG.GetPopupStamp()
                ' Reload when it was requested or the stamp differs from the one last stored.
                If _reloadPending OrElse theStamp <> _stamp Then
                    _reloadPending = False
                    _stamp = theStamp
                    Reload()
                End If
            End If
            ' Runs on every tick, reload or not, so waiting items appear one per tick.
            ShowNext()
        Catch ex As Exception
            ' A failed load or stamp read is retried on the next tick.
            _reloadPending = True
        Finally
            ' After ReInitialize the old instance is no longer _instance and its timer stays
            ' stopped.
            If Me Is _instance AndAlso Not _parent.IsDisposed Then _timer.Start()
        End Try
    End Sub

#End Region

#Region " Logic "

    ''' <summary>
    ''' Replaces the item list, then closes open message popups whose key is gone or whose signature
    ''' differs, so ShowNext can reopen changed items with fresh content. Notification popups are
    ''' left open.
    ''' </summary>
    Private Sub Reload()
        _items = C_MessageNG.LoadPopups()
        ' ToDictionary throws on duplicate keys; the tick handler then catches that and retries on
        ' the next tick.
        Dim theSignatures As Dictionary(Of String, String) = _items.ToDictionary(Function(x) x.Key, Function(x) x.Signature)
        Dim theNewItem As MessageNGPopupItem
        Dim theCurrentSignature As String
        ' ToList takes a snapshot, so closing popups cannot disturb the enumeration.
        For Each theForm As AlertHtmlPopup In _alert.HtmlPopupList.ToList
            theNewItem = TryCast(theForm.AlertInfo.Tag, MessageNGPopupItem)
            If theNewItem Is Nothing OrElse theNewItem.IsNotification Then Continue For
            theCurrentSignature = Nothing
            If Not theSignatures.TryGetValue(theNewItem.Key, theCurrentSignature) OrElse theCurrentSignature <> theNewItem.Signature Then
                theForm.Close()
            End If
        Next
        ' Forgetting dismissals of absent items lets an item that comes back show without the
        ' 120-second wait.
        For Each theKey As String In _closedAt.Keys.Where(Function(k) Not theSignatures.ContainsKey(k)).ToList
            _closedAt.Remove(theKey)
        Next
    End Sub

    Private Sub ShowNext()
        ' Keys of items already visible in open popups.
        Dim theOpenKeys As HashSet(Of String) = New HashSet(Of String)(
        _alert.HtmlPopupList _
        .Select(Function(p) TryCast(p.AlertInfo.Tag, MessageNGPopupItem)) _
        .Where(Function(x) x IsNot Nothing) _
        .Select(Function(x) x.Key))
        ' First item in list order that is neither open nor dismissed within RETURN_SECONDS.
        Dim theOpen As MessageNGPopupItem = _items.FirstOrDefault(Function(x) Not theOpenKeys.Contains(x.Key) AndAlso Not IsRecentlyClosed(x.Key))
        If theOpen Is Nothing Then Exit Sub
        ' A notification is marked read and removed from the list as soon as it is shown, so later
        ' ticks do not show it again unless a Reload brings it back.
        If theOpen.IsNotification Then
            C_MessageNG.MarkMessagesRead(theOpen.MessageIds)
            _items.Remove(theOpen)
        End If
        ' AutoCloseFormOnClick is off so a click does not close the popup by itself; the element
        ' click handler decides.
        Dim theInfo As AlertInfo = New AlertInfo(theOpen.LastUserName, theOpen.LastText) With {
            .Tag = theOpen,
            .AutoCloseFormOnClick = False
        }
        _alert.Show(_parent, theInfo)
    End Sub

    ''' <summary>
    ''' Example: dismissed 12:00:00, asked at 12:01:30 gives 90 &lt; 120, True; at 12:02:00 gives
    ''' 120, not less, False.
    ''' </summary>
    Private Function IsRecentlyClosed(ByVal pKey As String) As Boolean
        Dim theDate As Date
        If _closedAt.TryGetValue(pKey, theDate) Then
            Return (Now - theDate).TotalSeconds < RETURN_SECONDS
        Else
            Return False
        End If
    End Function

    Private Sub CloseAllAlerts()
        For Each theForm As AlertHtmlPopup In _alert.HtmlPopupList.ToList
            theForm.Close()
        Next
    End Sub

    ''' <summary>
    ''' Stops the timer first so no tick runs while popups are closed and objects disposed.
    ''' </summary>
    Private Sub Shutdown()
        _timer.Stop()
        CloseAllAlerts()
        _timer.Dispose()
        _alert.Dispose()
    End Sub

#End Region

#Region " Events "

    ''' <summary>
    ''' Notifications get a caption from format 4518 with the last user name and the date as
    ''' dd.MM.yyyy HH:mm; messages get the item plus the three button labels.
    ''' </summary>
    Private Sub _alert_BeforeFormShow(sender As Object, e As AlertFormEventArgs) Handles _alert.BeforeFormShow
        Dim theItem As MessageNGPopupItem = TryCast(e.HtmlPopup?.AlertInfo?.Tag, MessageNGPopupItem)
        If theItem Is Nothing Then Exit Sub
        If theItem.IsNotification Then
            Dim theText As String = String.Format(_colString("4518"), theItem.LastUserName, theItem.LastDatum.ToString("dd.MM.yyyy HH:mm"))
            C_MessageNGTemplates.Apply(e.HtmlPopup.HtmlTemplate, C_MessageNGTemplates.GetPopupNotificationHtml(theText, theItem.LastText),
            ".container { width: 378px; height: auto; padding: 7px 12px 12px 7px; }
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
.close-icon { width: 22px; height: 22px; }")
        Else
            ' Labels passed to GetPopupMessageHtml together with the item.
            Dim theReplyLabel As String = _colString.Item("4503")
            Dim theChatLabel As String = _colString.Item("4511")
            Dim theReadLabel As String = _colString.Item("4512")
            C_MessageNGTemplates.Apply(e.HtmlPopup.HtmlTemplate, C_MessageNGTemplates.GetPopupMessageHtml(theItem, theReplyLabel, theChatLabel, theReadLabel),
            ".container { padding: 6px 14px 20px 14px; }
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
.primary:active { background-color: @Highlight/0.7; }")
        End If
    End Sub

    ''' <summary>
    ''' Matched by element id or an enclosing element's id. Closing records the dismissal time so
    ''' IsRecentlyClosed hides the item for RETURN_SECONDS; the reply and chat branches run through
    ''' RunAction, which blocks ticks and then requests a reload.
    ''' </summary>
    Private Sub _alert_HtmlElementMouseClick(sender As Object, e As AlertHtmlElementMouseEventArgs) Handles _alert.HtmlElementMouseClick
        Dim theItem As MessageNGPopupItem = TryCast(e.HtmlPopup.AlertInfo.Tag, MessageNGPopupItem)
        If theItem Is Nothing Then Exit Sub
        If IsElement(e, "closeButton") Then
            ' Only this branch records a dismissal; the reply, chat and read branches rely on the
            ' following reload instead.
            _closedAt(theItem.Key) = Now
            e.HtmlPopup.Close()
        ElseIf IsElement(e, "replyButton") Then
            e.HtmlPopup.Close()
            RunAction(Sub() F_MessageNGReply.Run(theItem.LastMessageId))
        ElseIf IsElement(e, "chatButton") Then
            e.HtmlPopup.Close()
            RunAction(Sub()
                          Using theForm As F_MessageNG = New F_MessageNG()
                              theForm.Run(theItem.Chat)
                          End Using
                      End Sub)
        ElseIf IsElement(e, "readButton") Then
            e.HtmlPopup.Close()
            Dim theErr As String = ""
            ' The box appears only when marking fails and returns an error text; a reload is
            ' requested either way.
            If Not C_MessageNG.MarkPopupRead(theItem, theErr) AndAlso theErr <> "" Then
                LanviVo.C_MssgBox.Meldung("FE-G1-14" & "{" & vbNewLine & theErr & "}", LanviVo.ucMssgBoxTyp.Information, "", "")
            End If
            _reloadPending = True
        End If
    End Sub

    Private Shared Function IsElement(ByVal e As AlertHtmlElementMouseEventArgs, ByVal pId As String) As Boolean
        ' Also true when the click lands on a child, such as an icon inside a button.
        Return Object.Equals(e.ElementId, pId) OrElse e.ParentHasId(pId)
    End Function

    ''' <summary>
    ''' Finally clears the busy flag and requests a reload even when the action throws; the
    ''' exception still reaches the caller.
    ''' </summary>
    Private Sub RunAction(ByVal pAction As Action)
        _isBusy = True
        Try
            pAction.Invoke()
        Finally
            _isBusy = False
            _reloadPending = True
        End Try
    End Sub

#End Region

End Class
