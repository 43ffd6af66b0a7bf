' Shows pending messages as HTML alert popups over the application's top-level form. A single
' shared instance is created lazily but can be reached only after Initialize. Initialize starts a
' background worker that, every few seconds, either takes one queued message and shows it on the
' UI thread or, when the queue is empty and enough time has passed, refills the queue from
' C_Message. Before each popup appears, a template is picked by message type. Clicks on popup
' buttons close it, mark the message read or open a reply form, then reload the queue.
Imports DevExpress.XtraEditors
Imports LanreTo.B_Component
Imports CalneRio.F_CustDialog

Public Class MessageManager
    ''' <summary>
    ''' Shared by the worker thread and UI-thread handlers, so every enqueue, dequeue and clear
    ''' takes queueLock.
    ''' </summary>
    Private messageQueue As New Queue(Of MessageItem)()
    Private queueLock As New Object()
    Private backgroundWorker As System.ComponentModel.BackgroundWorker
    Private alert As DevExpress.XtraBars.Alerter.AlertControl
    Private parentForm As Form
    Private lastLoadTime As DateTime
    ''' <summary>
    ''' The worker sleeps this many seconds between checks, and a reload needs at least twice this
    ''' since lastLoadTime: 5 gives 10 seconds.
    ''' </summary>
    Private waitSecond As Integer = 5
    ''' <summary>
    ''' Set while a reply form is open, and CheckForMessage neither dequeues nor reloads while it is
    ''' True.
    ''' </summary>
    Private isFormActive As Boolean = False


    ' Singleton instance
    Private Shared ReadOnly _instance As Lazy(Of MessageManager) = New Lazy(Of MessageManager)(Function() New MessageManager(), System.Threading.LazyThreadSafetyMode.ExecutionAndPublication)
    Private Shared ReadOnly _lock As New Object()
    ''' <summary>
    ''' The Instance getter throws while this is False, so Initialize sets it before its first use
    ''' of Instance.
    ''' </summary>
    Private Shared _isInitialized As Boolean = False

    ' Private constructor
    Private Sub New()
        ' Registered as HtmlImages below, so the alert templates can refer to these SVG images by
        ' name.
        Dim imageCollection As DevExpress.Utils.SvgImageCollection = New DevExpress.Utils.SvgImageCollection()
        imageCollection.Add("message_icon", "image://svgimages/outlook inspired/glyph_message.svg")
        imageCollection.Add("message_image", "image://svgimages/business objects/bo_lead.svg")
        imageCollection.Add("message_close", "image://svgimages/icon builder/actions_delete.svg")
        imageCollection.Add("message_check", "image://svgimages/icon builder/actions_check.svg")
        backgroundWorker = New System.ComponentModel.BackgroundWorker()
        AddHandler backgroundWorker.DoWork, AddressOf BackgroundWorker_DoWork
        backgroundWorker.WorkerSupportsCancellation = True
        AddHandler backgroundWorker.RunWorkerCompleted, Sub(s, e)
                                                        End Sub

        ' Popups open at the top right and close themselves after five minutes unless closed
        ' earlier.
        alert = New DevExpress.XtraBars.Alerter.AlertControl With {
        .FormLocation = DevExpress.XtraBars.Alerter.AlertFormLocation.TopRight,
        .AutoFormDelay = TimeSpan.FromMinutes(5).TotalMilliseconds
        }

        ' Order matters: OnMessageShowing picks index 0 for messages and index 1 for
        ' notifications.
        alert.HtmlTemplates.Add(C_Message.GetHtmlTemlateMessage())
        alert.HtmlTemplates.Add(C_Message.GetHtmlTemlateNotification())

        alert.HtmlImages = imageCollection

        AddHandler alert.FormLoad, Sub(s, e)
                                   End Sub

        ' Handle the ElementClick event
        AddHandler alert.HtmlElementMouseClick, AddressOf OnMessageClick
        AddHandler alert.BeforeFormShow, AddressOf OnMessageShowing

        ' Fills the queue once so the worker's first pass has something to show; lastLoadTime then
        ' delays the first periodic reload by 2 × waitSecond.
        LoadMessage()
        lastLoadTime = Date.Now
    End Sub
    ''' <summary>
    ''' Only the first call, or the first after ReInitialize clears the flag, stores the form and
    ''' starts the worker; later calls do nothing.
    ''' </summary>
    Public Shared Sub Initialize(pParentForm As Form)
        SyncLock _lock
            If Not _isInitialized Then
                _isInitialized = True
                Instance.parentForm = pParentForm
                Instance.backgroundWorker.RunWorkerAsync()
            End If
        End SyncLock
    End Sub

    Public Shared Sub ReInitialize(pParentForm As Form)
        SyncLock _lock
            ' If already initialized, stop the background worker
            If _isInitialized Then
                ' Stop the background worker
                Instance.backgroundWorker.CancelAsync()

                ' Wait for the background worker to stop (with a timeout to prevent infinite loop)
                Dim attempts = 0
                ' Polls every 100 ms for at most 50 tries, about five seconds, which matches the
                ' worker's sleep between cancellation checks.
                Do While Instance.backgroundWorker.IsBusy AndAlso attempts < 50
                    System.Threading.Thread.Sleep(100) ' Wait for 100ms
                    attempts += 1
                Loop

                ' A worker that is still busy stops on its own next check; a fresh one takes over
                If Instance.backgroundWorker.IsBusy Then
                    ' The replacement gets only the DoWork handler and is started by the
                    ' Initialize call at the end.
                    Instance.backgroundWorker = New System.ComponentModel.BackgroundWorker() With {.WorkerSupportsCancellation = True}
                    AddHandler Instance.backgroundWorker.DoWork, AddressOf Instance.BackgroundWorker_DoWork
                End If

                ' Close all alerts safely
                Instance.CloseAllAlerts()

                ' Clear the message queue
                SyncLock Instance.queueLock
                    Instance.messageQueue.Clear()
                End SyncLock

                ' Reset the initialized flag
                _isInitialized = False
            End If

            ' Initialize again with the latest parentForm
            Initialize(pParentForm)
        End SyncLock
    End Sub

    Private Sub CloseAllAlerts()
        If Me.alert IsNot Nothing AndAlso Me.alert.HtmlPopupList IsNot Nothing Then
            ' Copies the list first, so closing popups does not change the collection being
            ' enumerated.
            For Each popup As DevExpress.XtraBars.Alerter.AlertHtmlPopup In Me.alert.HtmlPopupList.ToList()
                popup.Close()
            Next
        End If
    End Sub


    ' Public property to get the singleton instance
    Public Shared ReadOnly Property Instance As MessageManager
        Get
            If Not _isInitialized Then
                Throw New InvalidOperationException("The singleton instance has not been initialized.")
            End If
            Return _instance.Value
        End Get
    End Property


    ''' <summary>
    ''' Runs until cancellation, one check then a waitSecond sleep per pass, so at most one message
    ''' is shown per pass.
    ''' </summary>
    Private Sub BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim worker = DirectCast(sender, System.ComponentModel.BackgroundWorker)
        While Not worker.CancellationPending
            CheckForMessage()
            Threading.Thread.Sleep(waitSecond * 1000)
        End While
    End Sub


    Private Sub CheckForMessage()
        Dim message As MessageItem = Nothing
        SyncLock queueLock
            If Not isFormActive Then
                If messageQueue.Count > 0 Then
                    message = messageQueue.Dequeue()
                Else
                    ' With waitSecond 5, a reload needs 10 seconds since the last one. A queue of
                    ' three messages drains over three passes before a reload is considered.
                    ' LoadMessage takes queueLock again on the same thread, which SyncLock allows.
                    If (DateTime.Now - Me.lastLoadTime).TotalSeconds >= Me.waitSecond * 2 Then
                        LoadMessage()
                        Me.lastLoadTime = DateTime.Now
                    End If
                End If
            End If
        End SyncLock
        ' Shown outside the lock so the synchronous Invoke to the UI thread never runs while
        ' queueLock is held.
        If message IsNot Nothing Then
            ShowMessage(message)
        End If
    End Sub


    ''' <summary>
    ''' Called from the worker, this re-enters itself on the UI thread through Invoke. Nothing is
    ''' shown when the parent's top-level control is not a Form.
    ''' </summary>
    Public Sub ShowMessage(message As MessageItem)
        If Me.GetTopLevelForm() IsNot Nothing Then
            Dim topLevelForm = Me.GetTopLevelForm()
            If topLevelForm.InvokeRequired Then
                ' Use Invoke to show the alert on the UI thread
                topLevelForm.Invoke(New Action(Of MessageItem)(AddressOf ShowMessage), message)
            Else
                ' Skips a message whose ID already has an open popup, so reloads that re-queue the
                ' same messages do not duplicate popups. Each open popup's Tag is cast to
                ' MessageItem.
                If Me.alert.HtmlPopupList.Where(Function(w) DirectCast(w.AlertInfo.Tag, MessageItem).ID = message.ID).Any = False Then
                    Dim info As New DevExpress.XtraBars.Alerter.AlertInfo(message.Header, message.Text)
                    info.Tag = message
                    ' Clicks do not close the popup; OnMessageClick decides per button.
                    info.AutoCloseFormOnClick = False
                    alert.Show(topLevelForm, info)
                End If

            End If
        End If
    End Sub

    Private Sub AddMessage(message As MessageItem)
        SyncLock queueLock
            messageQueue.Enqueue(message)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Replaces the queue contents with clones of every message LoadAllMessage returns.
    ''' </summary>
    Public Sub LoadMessage()
        SyncLock queueLock
            messageQueue.Clear()
        End SyncLock

        For Each message In C_Message.LoadAllMessage()
            AddMessage(message.Clone())
        Next

    End Sub


    Private Sub OnMessageShowing(s As Object, e As DevExpress.XtraBars.Alerter.AlertFormEventArgs)
        Dim alert As DevExpress.XtraBars.Alerter.AlertControl = TryCast(s, DevExpress.XtraBars.Alerter.AlertControl)
        If e.HtmlPopup.AlertInfo.Tag IsNot Nothing Then
            Dim mi = CType(e.HtmlPopup.AlertInfo.Tag, MessageItem)

            ' A notification gets template 1 and is passed to MarkAsRead with False as soon as it
            ' is shown. Any other type gets template 0.
            If mi.Typ = MessageItem.FileItemType.Notification Then
                e.HtmlPopup.HtmlTemplate.Assign(alert.HtmlTemplates.Item(1))
                C_Message.MarkAsRead(mi.ID, False)
            Else
                e.HtmlPopup.HtmlTemplate.Assign(alert.HtmlTemplates.Item(0))
            End If
            mi = Nothing
        End If
    End Sub

    Private Sub OnMessageClick(s As Object, e As DevExpress.XtraBars.Alerter.AlertHtmlElementMouseEventArgs)
        Dim mw = CType(e.HtmlPopup.AlertInfo.Tag, MessageItem)

        ' Matching a parent id as well makes clicks on elements nested inside a button count as
        ' that button.
        If Object.Equals(e.ElementId, "closeButton") OrElse e.ParentHasId("closeButton") Then
            e.HtmlPopup.Close()
        ElseIf Object.Equals(e.ElementId, "replyButton") OrElse e.ParentHasId("replyButton") Then
            ' Holds off the worker's dequeue and reload until the reply form has been run and
            ' disposed.
            isFormActive = True
            Dim messageForm As New F_MessageReplay()
            messageForm.Run(mw)
            messageForm.Dispose()
            e.HtmlPopup.Close()
            ' Reloads after the reply so the queue reflects the current messages.
            LoadMessage()
            isFormActive = False
        ElseIf Object.Equals(e.ElementId, "readButton") OrElse e.ParentHasId("readButton") Then
            ' Passes True to MarkAsRead, then closes the popup and reloads, unlike the False
            ' passed when a notification is shown.
            C_Message.MarkAsRead(mw.ID, True)
            e.HtmlPopup.Close()
            LoadMessage()
        End If
    End Sub

    ''' <summary>
    ''' Builds a template by type with the same choice OnMessageShowing makes by index.
    ''' </summary>
    Private Shared Function GetHtmlTemlate(typ As MessageItem.FileItemType) As DevExpress.Utils.Html.HtmlTemplate
        If typ = MessageItem.FileItemType.Notification Then
            Return C_Message.GetHtmlTemlateNotification()
        Else
            Return C_Message.GetHtmlTemlateMessage()
        End If
    End Function

    ''' <summary>
    ''' Popups are anchored to the top-level control containing parentForm, so Initialize must have
    ''' set parentForm first.
    ''' </summary>
    Private Function GetTopLevelForm() As Form
        Return TryCast(Me.parentForm.TopLevelControl, Form)
    End Function
End Class
