' A singleton polls for messages on a background worker and shows each one as a DevExpress HTML
' alert popup over the host form. The private constructor builds the alert control, its templates
' and images, and fills a queue with the first batch. Initialize stores the parent form and starts
' the polling loop. Each cycle, CheckForMessage takes one item from the queue under queueLock and
' hands it to ShowMessage, which moves the call to the UI thread. Pause, Resume and an open reply
' dialog stop messages from showing, and popup button clicks mark messages read or open a reply,
' then rebuild the queue.
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Alerter

Public Class MessageManager
	Private messageQueue As New Queue(Of MessageItem)()
	Private queueLock As New Object()
	Private backgroundWorker As System.ComponentModel.BackgroundWorker
	Private alert As DevExpress.XtraBars.Alerter.AlertControl
	Private parentForm As Form
    Private lastLoadTime As DateTime
    ''' <summary>
    ''' Polling interval in seconds. With 5, the worker sleeps 5000 ms per cycle, and an empty queue
    ''' is reloaded once 10 seconds have passed since the last load.
    ''' </summary>
    Private waitSecond As Integer = 5

	''' <summary>
	''' True while the reply dialog from OnMessageClick is open, so polling shows nothing over it.
	''' </summary>
	Private isFormActive As Boolean = False


	Private _isPaused As Boolean = False
	''' <summary>
	''' Set by Resume so the next poll rebuilds the queue before showing anything, because Pause
	''' closed the popups that were open.
	''' </summary>
	Private _reloadPending As Boolean = False


	''' <summary>
	''' ExecutionAndPublication makes the constructor run only once, even if several threads ask for
	''' the value at the same time.
	''' </summary>
	Shared ReadOnly _instance As New Lazy(Of MessageManager)(Function()
																 Return New MessageManager()
															 End Function, System.Threading.LazyThreadSafetyMode.ExecutionAndPublication)

	Shared ReadOnly _lock As New Object()
	Private Shared _isInitialized As Boolean = False

	''' <summary>
	''' Runs on the first Instance access, which happens inside Initialize on the caller's thread,
	''' so the first message load happens there too.
	''' </summary>
	Private Sub New()
		Dim xSvgImageCollection As New DevExpress.Utils.SvgImageCollection
		xSvgImageCollection.Add("message_icon", "image://svgimages/outlook inspired/glyph_message.svg")
		xSvgImageCollection.Add("message_image", "image://svgimages/business objects/bo_lead.svg")
		xSvgImageCollection.Add("message_close", "image://svgimages/icon builder/actions_delete.svg")
		xSvgImageCollection.Add("message_check", "image://svgimages/icon builder/actions_check.svg")

		backgroundWorker = New System.ComponentModel.BackgroundWorker()
		AddHandler backgroundWorker.DoWork, AddressOf BackgroundWorker_DoWork
		backgroundWorker.WorkerSupportsCancellation = True
		AddHandler backgroundWorker.RunWorkerCompleted, Sub(s, e)

														End Sub

		alert = New DevExpress.XtraBars.Alerter.AlertControl()
		alert.FormLocation = DevExpress.XtraBars.Alerter.AlertFormLocation.BottomRight
		' 5 minutes is 300000 ms before a popup closes by itself.
		alert.AutoFormDelay = CInt(TimeSpan.FromMinutes(5).TotalMilliseconds())
		' The order of these templates matters: OnMessageShowing uses index 0 for messages and
		' index 1 for notifications.
		alert.HtmlTemplates.Add(C_Message.GetHtmlTemlateMessage)
		alert.HtmlTemplates.Add(C_Message.GetHtmlTemlateNotification)
		alert.HtmlImages = xSvgImageCollection
		AddHandler alert.FormLoad, Sub(s, e)

								   End Sub
		AddHandler alert.HtmlElementMouseClick, AddressOf OnMessageClick
		AddHandler alert.BeforeFormShow, AddressOf OnMessageShowing

		LoadMessage()
		lastLoadTime = Date.Now()
	End Sub

    Public Shared Sub Initialize(pParentForm As Form)
        SyncLock _lock
            If _isInitialized Then Return
            ' The flag must be set before Instance is touched, because the Instance getter throws
            ' while it is False.
            _isInitialized = True
            Instance.parentForm = pParentForm
            Instance.backgroundWorker.RunWorkerAsync()
        End SyncLock
    End Sub

    Public Shared Sub ReInitialize(pParentForm As Form)
        SyncLock _lock
			If _isInitialized Then
				Instance.backgroundWorker.CancelAsync()
				Dim currentRetry = 0
				' Waits at most 50 × 100 ms, about 5 s, which matches the worker's sleep between
				' its cancellation checks.
				While Instance.backgroundWorker.IsBusy AndAlso currentRetry < 50
					Threading.Thread.Sleep(100)
					currentRetry += 1
				End While
				' A worker that is still busy stops on its own next check; a fresh one takes over
				If Instance.backgroundWorker.IsBusy Then
					Instance.backgroundWorker = New System.ComponentModel.BackgroundWorker() With {.WorkerSupportsCancellation = True}
					AddHandler Instance.backgroundWorker.DoWork, AddressOf Instance.BackgroundWorker_DoWork
				End If
				Instance.CloseAllAlerts()
				SyncLock Instance.queueLock
					Instance.messageQueue.Clear()
				End SyncLock
				_isInitialized = False
			End If
			' The lock on the same thread can be taken again, so this nested Initialize call works
			' while ReInitialize still holds the lock.
			Initialize(pParentForm)
		End SyncLock
	End Sub

	Private Sub CloseAllAlerts()
		If alert IsNot Nothing AndAlso alert.HtmlPopupList IsNot Nothing Then
            ' ToList makes a copy, so closing popups does not change the collection while it is
            ' being looped over.
            For Each xPopup In alert.HtmlPopupList.ToList()
                xPopup.Close()
            Next
        End If
	End Sub

	' Hilfsmethoden
	Shared Sub Pause()
		' Before Initialize this does nothing, which also keeps the Instance getter from throwing.
		If _isInitialized Then
			Instance._isPaused = True
			Instance.CloseAllAlerts()
		End If
	End Sub
    Shared Sub [Resume]()
		If _isInitialized Then
			Instance._reloadPending = True
			Instance._isPaused = False
		End If
	End Sub

	' Singleton-Instanz
	Public Shared ReadOnly Property Instance As MessageManager
		Get
			If Not _isInitialized Then
				Throw New InvalidOperationException("The singleton instance has not been initialized.")
			End If
			Return _instance.Value
		End Get
	End Property

	'----------------------------------------------------------------------------------------------------------
	' Private functions
	'----------------------------------------------------------------------------------------------------------
	Private Sub BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Uses the sender, not the field, because ReInitialize may replace the field while an
        ' older worker is still running. Each loop therefore checks its own cancellation flag.
        Dim worker = DirectCast(sender, System.ComponentModel.BackgroundWorker)
        While Not worker.CancellationPending
            Try
				CheckForMessage()
			Catch ex As System.Exception

				' do nothing for now
			End Try
			' The sleep runs after the check, so a cancel request is seen only after up to
			' waitSecond seconds.
			Threading.Thread.Sleep(waitSecond * 1000)
		End While
	End Sub

	Private Sub CheckForMessage()
		Dim nextItem As MessageItem = Nothing
		SyncLock queueLock
			' Prüfen, ob ein Formular aktiv ist; wenn ja, keine neue Nachricht anzeigen
			If Not isFormActive AndAlso Not _isPaused Then
				If _reloadPending Then
					_reloadPending = False
					LoadMessage()
					lastLoadTime = Date.Now()
				End If
				If messageQueue.Count > 0 Then
					nextItem = messageQueue.Dequeue()
				Else
                    ' Example: 12 s after the last load, 12 >= 10, so the queue is reloaded.
                    If (Date.Now() - lastLoadTime).TotalSeconds >= (waitSecond * 2) Then
                        LoadMessage()
                        lastLoadTime = Date.Now()
                    End If
                End If
			End If
		End SyncLock
		' ShowMessage runs outside the lock. Invoke waits for the UI thread, and UI handlers call
		' LoadMessage, which takes queueLock, so holding the lock here could block both threads.
		If nextItem IsNot Nothing Then
			ShowMessage(nextItem)
		End If
	End Sub
	'----------------------------------------------------------------------------------------------------------
	' Public functions
	'----------------------------------------------------------------------------------------------------------
	Public Sub ShowMessage(message As MessageItem)
		' Returns without doing anything when the parent form has no top-level Form. Calls from
		' other threads are sent to the UI thread through Invoke, and the method then runs again
		' there.
		If GetTopLevelForm() IsNot Nothing Then
			Dim topForm = GetTopLevelForm()
			If topForm.InvokeRequired Then
				topForm.Invoke(New Action(Of MessageItem)(AddressOf ShowMessage), message)
				Return
			End If
			' A message whose ID is already open in a popup is not shown again, because every
			' reload puts unread items back in the queue.
			If Not alert.HtmlPopupList.Where(Function(w) CType(w.AlertInfo.Tag, MessageItem).ID = message.ID).Any Then
				Dim info = New AlertInfo(message.Header, message.Text)
				info.Tag = message
				' Clicks do not close the popup by themselves; OnMessageClick decides what to do
				' for each button.
				info.AutoCloseFormOnClick = False
				alert.Show(topForm, info)
			End If
		End If
	End Sub
	Private Sub AddMessage(message As MessageItem)
		SyncLock queueLock
			messageQueue.Enqueue(message)
		End SyncLock
	End Sub
	''' <summary>
	''' Each reload clears the queue and fills it again, taking the lock once per item.
	''' </summary>
	Public Sub LoadMessage()
		' alte Nachrichten verwerfen und danach neu aufbauen
		SyncLock queueLock
			messageQueue.Clear()
		End SyncLock
		' Logik zum Laden von Nachrichten aus der Datenbank oder einem anderen Speicherort
		For Each message In C_Message.LoadAllMessage
			AddMessage(message.Clone)
		Next
	End Sub
    Private Sub OnMessageShowing(s As Object, e As AlertFormEventArgs)
        Dim xAlert = TryCast(s, AlertControl)
        If e.HtmlPopup.AlertInfo.Tag IsNot Nothing Then
			Dim xMsg = CType(e.HtmlPopup.AlertInfo.Tag, MessageItem)
			' A notification is passed to MarkAsRead (False) as soon as it shows. A message is
			' marked only through its read button (True).
			If xMsg.Typ = MessageItem.FileItemType.Notification Then
                e.HtmlPopup.HtmlTemplate.Assign(xAlert.HtmlTemplates(1))
                Call C_Message.MarkAsRead(xMsg.ID, False)
            Else
				e.HtmlPopup.HtmlTemplate.Assign(xAlert.HtmlTemplates(0))
			End If
			xMsg = Nothing
		End If
	End Sub
	Private Sub OnMessageClick(s As Object, e As AlertHtmlElementMouseEventArgs)
		Dim xMsg = CType(e.HtmlPopup.AlertInfo.Tag, MessageItem)
		If Object.Equals(e.ElementId, "closeButton") OrElse e.ParentHasId("closeButton") Then
			e.HtmlPopup.Close()
		ElseIf Object.Equals(e.ElementId, "replyButton") OrElse e.ParentHasId("replyButton") Then
			' While the reply dialog is open, polling shows nothing. The queue is reloaded after
			' the popup closes.
			Me.isFormActive = True
			Dim xFrm = New F_MessageReplay
			xFrm.Run(xMsg)
			xFrm.Dispose()
			e.HtmlPopup.Close()
			Me.LoadMessage()
			Me.isFormActive = False
		ElseIf Object.Equals(e.ElementId, "readButton") OrElse e.ParentHasId("readButton") Then
			Call C_Message.MarkAsRead(xMsg.ID, True)
			e.HtmlPopup.Close()
			Me.LoadMessage()
		End If
	End Sub

	Private Shared Function GetHtmlTemlate(typ As MessageItem.FileItemType) As DevExpress.Utils.Html.HtmlTemplate
		If typ = MessageItem.FileItemType.Notification Then
			Return C_Message.GetHtmlTemlateNotification
		Else
			Return C_Message.GetHtmlTemlateMessage
		End If
	End Function
	Private Function GetTopLevelForm() As Form
		' Fails if parentForm is Nothing, as it is before Initialize has run.
		Return TryCast(parentForm.TopLevelControl, Form)
	End Function
End Class
