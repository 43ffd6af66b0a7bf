' Sends a batch of queued emails from a ribbon form and shows their status in a grid. RunMDI
' checks the SMTP settings, loads the requested rows through RefreshData and starts a
' BackgroundWorker. DoWork sends each entry of listMail that is not yet processed, and each result
' comes back through ProgressChanged into UpdateData, which updates the log, the grid table
' dtEmail and the listMail flags. The IsProcessed flag on listMail is the shared state that makes
' DoWork skip mails already handled, even across reloads, and bolClosed stops grid updates once
' the form is closing.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports LanreTo


Partial Public Class F_VersandMail
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController

    '! Emails senden
    '! INPUT
    '!		pIdsMail		IDs(aus Tabelle SrvMailVersand), z.B. "1,4,5,6"
    '! OUTPUT
    '! RETURN ->		true  = Ok / Email wird gesendet
    Public Function RunMDI(pIdsMail As String) As Boolean
        ' rc is never changed, so every path past the SMTP check returns True, even when some
        ' mails later fail.
        Dim rc = True
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim vCfg = C_AppSettings.SmtpConfigEmailJALVEVIA
        ' An invalid SMTP configuration stops everything before any data is loaded or the form is
        ' shown, and the caller gets False.
        If Not vCfg.ValidData Then
            C_MssgBox.Meldung("FE-GL-37" & "{" & vCfg.ErrorMessage & "}", ucMssgBoxTyp.Fehler)
            Return False
        End If

        gvData.OptionsView.RowAutoHeight = True
        gvData.OptionsView.ColumnAutoWidth = False
        ' The initial load runs with pIsLoad True, so RefreshData neither shows the wait cursor
        ' nor starts the worker; SendMails below starts it once the form is visible.
        RefreshData(pIdsMail, True)
        EnableButtons(True)

        pcStatus.Properties.Step = 1
        pcStatus.Properties.Minimum = 0
        ' One progress step per loaded row, matching one ReportProgress call per mail.
        pcStatus.Properties.Maximum = dtEmail.Rows.Count
        SetGridCaption()

        ' Column widths are only best-fitted when no saved form layout could be restored.
        If C_Position.LoadFormDX(Me) = False Then
            gvData.BestFitColumns()
        End If

        Show()

        SendMails()
        Return rc
    End Function
    '! Senden-Button disablen,
    '! Abbrechen-Button enablen
    '! Sender-Button enablen,
    '! Abbrechen-Button disablen
    '! INPUT
    '!		pValue		True = Senden-Button disablen
    Private Sub EnableButtons(pValue As Boolean)
        ' True means "sending": Abbrechen on and Send off; False gives the reverse, so the two
        ' buttons are never enabled together.
        bbiAbbrechen.Enabled = pValue
        bbiSend.Enabled = Not bbiAbbrechen.Enabled

    End Sub
    '! Senden aller Emails
    Private Sub SendMails()
        ' The handlers are attached only here, and RunMDI calls this once, so later restarts from
        ' RefreshData reuse the same handlers.
        AddHandler bgwEmail.DoWork, AddressOf bgwEmail_DoWork
        AddHandler bgwEmail.RunWorkerCompleted, AddressOf bgwEmail_RunWorkerCompleted
        AddHandler bgwEmail.ProgressChanged, AddressOf bgwEmails_ProgressChanged

        bgwEmail.RunWorkerAsync()

    End Sub

    '! Anzeigen der Anzahl erfolgreich gesendeter Emails
    Private Sub ShowResult()

        Dim intOk As Integer = 0
        ' A mail counts as successful when DATUM_ERFOLGREICH_VERSANDT has any value, whether
        ' UpdateData set it in this run or the loaded row already had it.
        For i As Integer = 0 To dtEmail.Rows.Count - 1
            With dtEmail.Rows(i)
                If .Item("DATUM_ERFOLGREICH_VERSANDT").ToString <> "" Then intOk += 1
            End With
        Next

        pcStatus.PerformStep()

        pcStatus.Update()

        Me.Text = dtEmail.Rows.Count & "/" & dtEmail.Rows.Count & "       " & ColString.Item("795")
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        Me.BringToFront()
        ' Example: 5 rows with 3 success dates give the error message with "{3/5}"; only 5 of 5
        ' shows the info message and closes the form through the Close button.
        If intOk = dtEmail.Rows.Count Then
            C_MssgBox.Meldung("IN-EM-01", ucMssgBoxTyp.Information)
            bbiClose.PerformClick()
        Else
            C_MssgBox.Meldung("FE-EM-01" & "{" & intOk & "/" & dtEmail.Rows.Count & "}", ucMssgBoxTyp.Fehler)
        End If

    End Sub

    '! Prüfung,ob ID vorhanden
    '! INPUT
    '!		rowID		id
    '!		strTable	Tablename
    '! RETURN		>0 = Ok
    Private Function CheckRecordID(rowID As Integer, strTable As String) As Boolean

        ' Returns True when at least one row of strTable has a matching ID; the table name goes
        ' into the SQL text as given.
        Return C_Data.Table("SELECT COUNT(ID) FROM " & strTable & " WHERE ID=0" & rowID).Rows(0)(0) > 0

    End Function

    '! rowhandle ermitteln zur übergebene id
    '! INPUT
    '!		rowID 	id
    '! RETURN		rowhandle
    Private Function GetRowHandleByID(rowID As Integer) As Integer
        ' The variable holds a row handle, not a column; when no row shows that ID text, the
        ' lookup returns Integer.MinValue and the method falls back to handle 0.
        Dim column As Integer = gvData.LocateByDisplayText(Nothing, gvData.Columns("ID"), rowID)
        If column <> Integer.MinValue Then Return column Else Return 0
    End Function

    '! Log und MailVersand aktualiiseren als OK oder Error
    '! INPUT
    '!		pIdLog		Id in SrmMailVersand
    '!		pIsOk		true = OK
    '!		pFehler		Fehlertext
    Private Sub UpdateData(pIdLog As Integer, pIsOk As Boolean, pFehler As String)

        ' Success writes the send log and then runs the post-send step; a failure only writes the
        ' error log with its text.
        If pIsOk Then
            C_VersandMail.LogMail_Send(pIdLog)
            C_VersandMail.CustSpAfterSend(pIdLog)
        Else
            C_VersandMail.LogMail_Error(pIdLog, pFehler, True)
        End If

        If dtEmail.Rows.Count > 0 Then
            Dim vRowEmail = (From r As DataRow In dtEmail Where r.Item("ID") = pIdLog).FirstOrDefault
            If vRowEmail IsNot Nothing Then
                ' IS_ERROR starts at 0 from the query and becomes 1 for success or -1 for failure.
                vRowEmail.Item("IS_ERROR") = If(pIsOk, 1, -1)
                If pFehler <> "" Then
                    vRowEmail.Item("FEHLER") = pFehler
                    vRowEmail.Item("DATUM_FEHLER") = DateTime.Now
                End If
                If pIsOk Then vRowEmail.Item("DATUM_ERFOLGREICH_VERSANDT") = DateTime.Now
            End If
        End If

        ' 17.10.2018
        ' Datatable in Datagrid ist ok, aber nur Interne addresse im DataGrid
        ' Deshalb durturchlaufen von gesamte Liste
        ' --------------
        Dim vRowListMail = listMail.Select(Function(n) n).Where(Function(w) w.ID = pIdLog).FirstOrDefault
        ' IsProcessed is set on failure as well, so a failed mail is not sent again by a later run
        ' of DoWork or a Send click.
        If vRowListMail IsNot Nothing Then
            vRowListMail.IsSend = pIsOk
            vRowListMail.IsProcessed = True
        End If

        ' --------------
        dtEmail.AcceptChanges()
        Windows.Forms.Application.DoEvents()

        gcData.RefreshDataSource()
        ' The grid refresh is posted to the message queue, but only while the form is neither
        ' closing nor disposed.
        If bolClosed = False AndAlso Me.IsDisposed = False Then
            gvData.GridControl.BeginInvoke(Sub() gvData.RefreshData())
        End If

    End Sub

    '! Fehlermeldung anzeigen (Fehler-Log aller nicht versandten Emails)
    '! OUTPUT
    '! RETURN		Fehlermeldung anzeigen = true
    Private Function ShowFehlerLog() As Boolean
        Dim isData As Boolean = False
        With gvData
            If .OptionsBehavior.Editable Then
                ' Negative row handles are not data rows, so no error text is read for them.
                If .FocusedRowHandle >= 0 Then
                    Dim strFehler As String = .GetDataRow(.FocusedRowHandle)("FEHLER").ToString
                    If strFehler <> "" Then
                        C_MssgBox.ucMssgBox(strFehler, ucMssgBoxTyp.Fehler)
                        isData = True
                    End If
                End If
            End If
        End With
        Return isData

    End Function

    '! Beenden/Abbrechen
    Public Sub CancelSending()
        ' Cancellation only takes effect between two mails, so the mail being sent is finished
        ' first.
        If bgwEmail.IsBusy Then
            bgwEmail.CancelAsync()
        End If
        WaitCursor.Show(Me)
        ' The loop pumps messages because the worker reports its progress and completion on the UI
        ' thread; without DoEvents, IsBusy would not turn False. After it ends, Close no longer
        ' finds the worker busy, so F_Closing does not ask.
        Do While bgwEmail.IsBusy
            Windows.Forms.Application.DoEvents()
        Loop
        WaitCursor.Close()
        Windows.Forms.Application.DoEvents()

        Me.Close()

    End Sub

    Private Sub SetGridCaption()

        With gvData
            For i As Integer = 0 To .Columns.Count - 1
                ' Only the ID_LOG column is left editable; every other column is read-only.
                .Columns(i).OptionsColumn.AllowEdit = .Columns(i).FieldName = "ID_LOG"
                Select Case .Columns(i).FieldName
                    Case "MODUL"
                        .Columns(i).Caption = ColString.Item("1169")
                    Case "ID_KOPF"
                        .Columns(i).Caption = ColString.Item("3407")
                    ' STATUS keeps its default caption but stays visible, unlike the unlisted
                    ' fields in Case Else.
                    Case "STATUS"
                    Case "DATUM_ERFOLGREICH_VERSANDT"
                        .Columns(i).Caption = ColString.Item("3385")
                        C_GridDX.gvColumnFormat(.Columns(i), "dd.MM.yyyy hh:mi:ss")
                    Case "DATUM_FEHLER"
                        .Columns(i).Caption = ColString.Item("3387")
                        C_GridDX.gvColumnFormat(.Columns(i), "dd.MM.yyyy hh:mi:ss")
                    Case "AN"
                        .Columns(i).Caption = ColString.Item("1132")
                    Case "CC"
                        .Columns(i).Caption = ColString.Item("1133")
                    Case "BCC"
                        .Columns(i).Caption = ColString.Item("1134")
                    Case "BETREFF"
                        .Columns(i).Caption = ColString.Item("1135")
                    Case "BEMERKUNG_INTERN"
                        .Columns(i).Caption = ColString.Item("3392")
                    Case "FEHLER"
                        .Columns(i).Caption = ColString.Item("3389")
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

    End Sub

  ''' <summary>
  ''' Reloads the grid and the mail list. With pIsLoad False it also shows a wait cursor and
  ''' restarts sending; the initial load from RunMDI passes True.
  ''' </summary>
  Public Sub RefreshData(pIdsMail As String, pIsLoad As Boolean)

		If bgwEmail.IsBusy Then
			bgwEmail.CancelAsync()
		End If

		If pIsLoad = False Then
			WaitCursor.Show(Me)
		End If
		' The worker must be idle before listMail and dtEmail are replaced, because DoWork reads
		' listMail.
		Do While bgwEmail.IsBusy
			Windows.Forms.Application.DoEvents()
		Loop

		' ♦ Vorhandene IDs
		Dim vIds = New List(Of Integer)

		' IDs already processed are saved here, so the flags can be put back on the rebuilt
		' listMail below.
		For i As Integer = 0 To listMail.Count - 1
			If listMail.Item(i).IsProcessed Then
				vIds.Add(listMail.Item(i).ID)
			End If
		Next

		Dim index As Integer

		Dim Ids As String = pIdsMail
		For index = 0 To dtEmail.Rows.Count - 1
			' The new ID list is pIdsMail plus every ID currently in the grid, e.g. "" with rows 4
			' and 5 gives "4,5", and "1" with row 4 gives "1,4".
			Ids = Ids & CStr(If(Ids = "", "", ",")) & dtEmail.Rows(index).Item("ID").ToString
		Next

		'Emaildaten laden.
		Dim strSQL As String =
			"SELECT MAILVERSAND.ID  ,MAILVERSAND.MODUL ,MAILVERSAND.ID_KOPF  ,MAILVERSAND.DATUM_SENDEN_START " &
			",MAILVERSAND.DATUM_ERFOLGREICH_VERSANDT ,MAILVERSAND.DATUM_FEHLER  ,MAILVERSAND.AN ,MAILVERSAND.CC" &
			",MAILVERSAND.BCC  ,MAILVERSAND.BETREFF  ,MAILVERSAND.FEHLER  ,MAILVERSAND.BEMERKUNG_INTERN  " &
			",MAILVERSAND.IST_BEARBEITUNG  ,CAST( 0 AS INT) IS_ERROR " &
			" FROM MAILVERSAND " &
			" WHERE MAILVERSAND.IST_EMAIL = 1 AND MAILVERSAND.ID IN (SELECT ID FROM Split( @pIDs)) "

		dtEmail.BeginLoadData()
		' The query keeps only rows with IST_EMAIL = 1 among the listed IDs, so the grid can hold
		' fewer rows than there are IDs.
		dtEmail = C_Data.Table(strSQL, {C_Data.ParBindNVarCh("pIDs", Ids.Length, Ids)})
		dtEmail.EndLoadData()

		dtEmail.AcceptChanges()
		' ... Email in Tabelle

		gcData.DataSource = dtEmail
		If pIsLoad = False Then
			gvData.GridControl.BeginInvoke(Sub() gvData.RefreshData())
		End If

		' List mit Referenzen
		Dim mVersand As New C_VersandMail(Me)
		' listMail is rebuilt from the same ID string, and the loop marks the saved IDs processed
		' again so DoWork skips them.
		listMail = mVersand.GetEmailData(Ids)
		For i As Integer = 0 To vIds.Count - 1
			Dim vRowListMail = listMail.Select(Function(n) n).Where(Function(w) w.ID = vIds.Item(i)).FirstOrDefault
			If vRowListMail IsNot Nothing Then
				vRowListMail.IsProcessed = True
			End If
		Next
		' The progress bar restarts at 0 with one step per reloaded row.
		pcStatus.EditValue = 0
		pcStatus.Properties.Maximum = dtEmail.Rows.Count

		If pIsLoad = False Then
			WaitCursor.Close()
			Windows.Forms.Application.DoEvents()
			' Restarting reuses the handlers attached in SendMails.
			bgwEmail.RunWorkerAsync()
		End If

		EnableButtons(True)


	End Sub

    Private Sub F_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If bgwEmail.IsBusy Then
            ' Closing during sending needs confirmation: Yes cancels and waits for the worker, any
            ' other answer keeps the form open.
            Select Case C_MssgBox.Meldung("SI-EM-01", ucMssgBoxTyp.JaNein)
                Case MsgBoxResult.Yes
                    bgwEmail.CancelAsync()
                    WaitCursor.Show(Me)
                    Do While bgwEmail.IsBusy
                        Windows.Forms.Application.DoEvents()
                    Loop
                    WaitCursor.Close()
                Case Else
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' Set before the form is released, so UpdateData and RunWorkerCompleted skip their UI work
        ' from now on.
        bolClosed = True

        c_mdi.MDIFormClose(Me.Handle, True, C_SharedData.ID_User)
        C_Position.SaveFormDX(Me)

    End Sub

    '! Versand im Hintergrund: jede noch nicht verarbeitete Email senden; das Ergebnis meldet
    '! ReportProgress an den UI-Thread (ID, OK, Fehlertext)
    Private Sub bgwEmail_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' ToList takes a snapshot, so the UI thread can change IsProcessed or replace listMail
        ' while this loop runs.
        For Each mItem In listMail.Where(Function(w) Not w.IsProcessed).ToList
            If bgwEmail.CancellationPending Then
                e.Cancel = True
                Exit For
            End If
            Dim strMsg As String = ""
            Dim bolOk As Boolean
            Try
                ' The start is logged before the send attempt; any exception is turned into a
                ' failed result with its message instead of ending the worker.
                C_VersandMail.LogMail_Start(mItem.ID)
                bolOk = C_VersandMail.EmailSendInBackground(mItem, strMsg)
            Catch ex As Exception
                bolOk = False
                strMsg = ex.Message
            End Try
            ' The percentage is passed as 0; the result travels as {ID, OK, error text}, which
            ' ProgressChanged unpacks in that order.
            bgwEmail.ReportProgress(0, New Object() {mItem.ID, bolOk, strMsg})
        Next
    End Sub

    '! Ergebnis einer Email in Log und Grid vermerken
    Private Sub bgwEmails_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        Dim vState() As Object = e.UserState
        ' Runs on the UI thread, so UpdateData can touch the grid and dtEmail directly.
        UpdateData(vState(0), vState(1), vState(2))
        pcStatus.PerformStep()
    End Sub

    '! Versand beendet: Buttons zurücksetzen, Ergebnis anzeigen (nicht nach Abbruch/Schließen)
    Private Sub bgwEmail_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Always hands control back to the Send button, even after a cancel.
        EnableButtons(False)
        If Not e.Cancelled AndAlso Not bolClosed AndAlso Not Me.IsDisposed Then ShowResult()
    End Sub

    Private Sub bbiSend_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSend.ItemClick

        ' No new IDs are added, so the same rows are reloaded and only mails never processed are
        ' sent.
        RefreshData("", False)

    End Sub

End Class
