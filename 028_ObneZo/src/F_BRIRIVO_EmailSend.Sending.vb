' Drives a form that loads the current user's mail queue rows into a grid, sends them on a
' background worker and shows the result of each row. RunMDI checks the SMTP settings, builds the
' grid through RefreshGrid and starts the worker through SendMails. UpdateData writes each row's
' outcome to JALVEVIA_MAIL_QUEUE and copies it into dtEmail, which the grid, GetStatus, ShowResult
' and the row colouring all read. Cancelling, resending and closing follow one pattern: request
' cancellation, pump messages until the worker is no longer busy, then act.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports MidetorAI.MidetorAI
Imports CalbeTra
Imports JalviVia.c_GridDX
Imports LanviVo.C_SharedData
Imports ValvaLia
Imports LanreTo.C_AppSettings
Imports DorlaVex
Imports MidetorLocCore

Imports LanreTo.C_Masterdata
Imports LanreTo.C_Error
Imports LanviVo
Imports DorlaVex.C_Data
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Position
Imports WfpLocCore.C_Loc


Partial Public Class F_BRIRIVO_EmailSend
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' Returns False without loading anything when the configured SMTP settings fail validation.
    ''' Otherwise it fills the grid, sizes the progress bar, starts sending, shows the form and
    ''' returns True.
    ''' </summary>
    Public Function RunMDI() As Boolean
        RunMDI = True
        LoadFormStrings(Me, True)

        Dim email = SmtpConfigEmailJALVEVIA

        If (Not email.ValidData) Then
            Meldung("FE-GL-37{" + email.ErrorMessage + "}", ucMssgBoxTyp.Stop)
            Return False
        End If

        gvData.OptionsView.RowAutoHeight = True
        gvData.OptionsView.ColumnAutoWidth = False
        RefreshGrid()
        EnableButtons(True)
        pcStatus.Properties.Step = 1
        pcStatus.Properties.Minimum = 0
        ' With Step 1 and Maximum equal to the row count, one step per row fills the bar.
        pcStatus.Properties.Maximum = dtEmail.Rows.Count

        ' Best-fit widths are applied only when LoadFormDX returns False.
        If Not LoadFormDX(Me) Then gvData.BestFitColumns()

        ' Sending starts before Show, so the worker is already running when the form appears.
        SendMails()
        Show()

        Return True
    End Function
    ''' <summary>
    ''' True enables Cancel and disables Send, and False does the reverse. Open does not depend on
    ''' pValue: it is enabled only for a focused data row whose IST_VERARBEITET flag is set.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        bbiOffnen.Enabled = (gvData.FocusedRowHandle >= 0 AndAlso
                            gvData.GetDataRow(gvData.FocusedRowHandle) IsNot Nothing AndAlso
                            CBool(gvData.GetDataRow(gvData.FocusedRowHandle)("IST_VERARBEITET")))

        bbiAbbrechen.Enabled = pValue
        bbiSend.Enabled = Not bbiAbbrechen.Enabled

    End Sub
    ''' <summary>
    ''' The handlers are attached only here. RefreshData restarts the same worker with
    ''' RunWorkerAsync alone, so each handler stays attached once.
    ''' </summary>
    Private Sub SendMails()
        AddHandler bgwEmail.DoWork, AddressOf bgwErstellung_DoWork
        'now event to handle when thread completes
        AddHandler bgwEmail.RunWorkerCompleted, AddressOf bgwErstellung_RunWorkerCompleted
        'add event handler for progress update
        AddHandler bgwEmail.ProgressChanged, AddressOf bgwErstellung_ProgressChanged
        bgwEmail.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Counts the rows with a non-empty DATUM_SEND. When every row was sent, it shows the success
    ''' message and closes through the Close button. Otherwise it reports sent against total, so 3
    ''' of 5 rows gives {3/5}. An empty table counts as all sent.
    ''' </summary>
    Private Sub ShowResult()
        Dim i As Integer = 0
        For ln As Integer = 0 To dtEmail.Rows.Count - 1
            If dtEmail.Rows(ln)("DATUM_SEND").ToString <> "" Then i += 1
        Next
        If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
        BringToFront()
        If i = dtEmail.Rows.Count Then
            Meldung("IN-EM-01", ucMssgBoxTyp.Info)
            bbiClose.PerformClick()
        Else
            Meldung("FE-EM-01{" & i & "/" & dtEmail.Rows.Count & "}", ucMssgBoxTyp.Stop)
        End If
    End Sub

    ''' <summary>
    ''' Returns False for a null table name or one with characters other than word characters, dots
    ''' and brackets, before the name goes into the query text. The "0" prefix turns ID 42 into
    ''' ID=042, which SQL Server reads as 42. Returns True when at least one row matches.
    ''' </summary>
    Private Function CheckRecordID(ByVal pRowID As Integer, ByVal pTable As String) As Boolean
        If Not Regex.IsMatch(If(pTable, ""), "^[\w\.\[\]]+$") Then Return False
        Return Table("SELECT COUNT(ID) FROM " & pTable & " WHERE ID=0" & pRowID).Rows(0)(0) > 0
    End Function

    ''' <summary>
    ''' Searches the ID column by display text, starting from handle 0. A miss returns
    ''' Integer.MinValue, which is mapped to 0, the first row's handle.
    ''' </summary>
    Private Function GetRowHandleByID(ByVal pRowID As Integer) As Integer
        Dim myRowHandle As Integer
        Dim rhandle As Integer
        myRowHandle = gvData.LocateByDisplayText(rhandle, gvData.Columns("ID"), pRowID)
        If myRowHandle <> Integer.MinValue Then
            Return myRowHandle
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Marks the row as processed in the database. DATUM_SEND gets the server time only on success.
    ''' A non-empty error is cut to 4000 characters, with single quotes doubled. The same values are
    ''' then copied into the matching dtEmail row, so the grid updates without a reload.
    ''' </summary>
    Private Sub UpdateData(ByVal pIdLog As Integer, ByVal pIsOk As Boolean, ByVal pFehler As String)

        ExecuteSQL("UPDATE JALVEVIA_MAIL_QUEUE SET DATUM_ANDERUNG = GETDATE() , IST_VERARBEITET=1 , DATUM_SEND =" & If(pIsOk, "GETDATE()", "NULL") & ", FEHLER =" & If(pFehler = "", "NULL", "'" & Replace(Strings.Left(pFehler, 4000), "'", "''") & "'") & " WHERE ID=0" & pIdLog)
        If dtEmail.Rows.Count > 0 Then
            Dim dtRow As DataRow = (From r In dtEmail Where r.Item("ID") = pIdLog Select r).FirstOrDefault
            If dtRow IsNot Nothing Then
                dtRow.Item("IST_VERARBEITET") = True
                ' gvData_RowStyle reads this value: -1 paints the row salmon and 1 paints it
                ' green.
                dtRow.Item("IS_ERROR") = If(pIsOk, 1, -1)
                If pFehler <> "" Then dtRow.Item("FEHLER") = pFehler

                If pIsOk Then dtRow.Item("DATUM_SEND") = DateTime.Now
            End If
        End If
        ' AcceptChanges leaves dtEmail with no pending edits after the in-memory update.
        dtEmail.AcceptChanges()

        Application.DoEvents()

        gcData.RefreshDataSource()

        ' Once the form is closing or disposed, no refresh is posted. Otherwise the refresh is
        ' posted to the grid's UI thread through BeginInvoke.
        If bolClosed OrElse IsDisposed Then Return
        gvData.GridControl.BeginInvoke(New Action(Sub() gvData.RefreshData()))
    End Sub

    ''' <summary>
    ''' The checks run in order. An unprocessed row wins first, then a send date, then a non-empty
    ''' error. A processed row with neither keeps "in Bearbeitung". An unknown ID gives an empty
    ''' string.
    ''' </summary>
    Private Function GetStatus(ByVal pRowID As Integer) As String

        Dim dtRow As DataRow = (From r In dtEmail Where CInt(r.Item("ID")) = pRowID Select r).FirstOrDefault

        If dtRow IsNot Nothing Then
            Dim mystatus As String = "in Bearbeitung"
            If Not CBool(dtRow("IST_VERARBEITET")) Then
                mystatus = "Nicht verarbeitet"
            ElseIf Not IsDBNull(dtRow("DATUM_SEND")) Then
                mystatus = "Gesendet"
            ElseIf dtRow("FEHLER").ToString <> "" Then
                mystatus = "Fehler"
            End If
            GetStatus = mystatus
        Else
            GetStatus = ""
        End If
    End Function

    ''' <summary>
    ''' Serves as the click action of the ID_LOG button editor. It shows the focused row's FEHLER
    ''' text and returns True only when that text is non-empty.
    ''' </summary>
    Private Function ShowFehlerLog() As Boolean
        ShowFehlerLog = False
        If gvData.OptionsBehavior.Editable AndAlso gvData.FocusedRowHandle >= 0 Then
            Dim cm As String = gvData.GetDataRow(gvData.FocusedRowHandle).Item("FEHLER").ToString
            If cm <> "" Then
                ucMssgBox(cm, ucMssgBoxTyp.Stop)
                ShowFehlerLog = True
            End If

        End If
    End Function



    ''' <summary>
    ''' Loads the queue with an empty ID list and binds it, then adds an unbound STATUS column at
    ''' position 3. Only NUMMER, JALVEVIA_TYP, STATUS, DATUM_SEND and ID_LOG stay visible. Only
    ''' ID_LOG is editable, so its button can be clicked.
    ''' </summary>
    Private Sub RefreshGrid()

        dtEmail = Table("midetor_BRIRIVO_JALVEVIA_MAIL_QUEUE_SEL", New SqlParameter() {ParBindInt32("pID_USERS", ID_User), ParBindNVarCh("pIDs", 4000, "")})

        gvData.Columns.Clear()

        gcData.DataSource = dtEmail
        gvData.OptionsBehavior.Editable = True
        Dim myNewCol = New GridColumn
        With myNewCol
            .Caption = ColString("951")
            .FieldName = "STATUS"
            .UnboundType = UnboundColumnType.String
            .Visible = True
            .VisibleIndex = 3
        End With
        gvData.Columns.Add(myNewCol)

        With gvData
            For ln As Integer = 0 To .Columns.Count - 1
                .Columns(ln).OptionsColumn.AllowEdit = .Columns(ln).FieldName = "ID_LOG"
                Select Case .Columns(ln).FieldName
                    Case "NUMMER"
                        .Columns(ln).Caption = ColString("2453")
                    Case "JALVEVIA_TYP"
                        .Columns(ln).Caption = ColString("2699")
                    ' STATUS keeps the caption it was given when the column was created.
                    Case "STATUS"
                    Case "DATUM_SEND"
                        .Columns(ln).Caption = ColString("2454")
                        gvColumnFormat(.Columns(ln), "dd.MM.yyyy hh:mi:ss")
                    Case "ID_LOG"
                        .Columns(ln).Caption = ColString("204")
                        .Columns(ln).ColumnEdit = FormatButtonEdit("OPEN", AddressOf ShowFehlerLog)
                        .Columns(ln).Fixed = FixedStyle.Right
                    Case Else
                        .Columns(ln).Visible = False
                        .Columns(ln).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

    End Sub

    ''' <summary>
    ''' Pumps messages under a wait cursor until the worker stops, so its completion events can
    ''' still run, then closes the form. FormClosing then finds the worker idle and skips its
    ''' prompt.
    ''' </summary>
    Public Sub CancelSending()
        If bgwEmail.IsBusy Then
            bgwEmail.CancelAsync()
        End If

        WaitCursor.Show(Me)
        While (bgwEmail.IsBusy)
            Application.DoEvents()
        End While
        WaitCursor.Close()
        Application.DoEvents()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Stops any running pass and waits for it. It then reloads only the rows already listed,
    ''' passing their IDs as a comma list, so rows 7 and 9 give "7,9". Finally it rebinds the grid,
    ''' resets the progress bar to the new row count and starts the worker again.
    ''' </summary>
    Public Sub RefreshData()
        Dim ids As String = ""
        If bgwEmail.IsBusy Then bgwEmail.CancelAsync()

        WaitCursor.Show(Me)
        While (bgwEmail.IsBusy)
            Application.DoEvents()
        End While

        For ln As Integer = 0 To dtEmail.Rows.Count - 1
            ids &= If(ids = "", "", ",") & dtEmail.Rows(ln)("ID").ToString
        Next

        dtEmail.BeginLoadData()
        dtEmail = Table("midetor_BRIRIVO_JALVEVIA_MAIL_QUEUE_SEL", New SqlParameter() {ParBindInt32("pID_USERS", ID_User), ParBindNVarCh("pIDs", 4000, ids)})
        dtEmail.EndLoadData()
        dtEmail.AcceptChanges()

        gcData.DataSource = dtEmail
        gvData.GridControl.BeginInvoke(New Action(Sub() gvData.RefreshData()))
        pcStatus.EditValue = 0
        pcStatus.Properties.Maximum = dtEmail.Rows.Count
        WaitCursor.Close()
        Application.DoEvents()

        bgwEmail.RunWorkerAsync()

        EnableButtons(True)
    End Sub
    ''' <summary>
    ''' While sending is in progress, asks for confirmation. No cancels the close, and Yes stops the
    ''' worker and waits for it. bolClosed is set before the form is unregistered and its layout
    ''' saved, so UpdateData stops posting grid refreshes.
    ''' </summary>
    Private Sub F_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bgwEmail.IsBusy Then
            If Meldung("SI-EM-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
                'siehe Meldungen
                bgwEmail.CancelAsync()
                WaitCursor.Show(Me)
                While bgwEmail.IsBusy
                    Application.DoEvents()
                End While
                WaitCursor.Close()
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If

        bolClosed = True
        c_mdi.MDIFormClose(Me.Handle, True, ID_User)

        SaveFormDX(Me)
    End Sub

    Private Sub bbiSend_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSend.ItemClick
        RefreshData()
    End Sub

    ''' <summary>
    ''' Stops sending and waits for the worker to finish. Passing False to EnableButtons disables
    ''' Cancel and enables Send again.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        If bgwEmail.IsBusy Then
            bgwEmail.CancelAsync()
        End If
        WaitCursor.Show(Me)

        While (bgwEmail.IsBusy)
            Application.DoEvents()
        End While
        WaitCursor.Close()
        EnableButtons(False)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    Private Sub gvData_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gvData.RowStyle
        If e.RowHandle >= 0 Then
            ' IS_ERROR is read as text and converted to Integer. A value of 0 keeps the default
            ' row colour.
            Dim ret As Integer = gvData.GetDataRow(e.RowHandle).Item("IS_ERROR").ToString
            If ret < 0 Then
                e.Appearance.BackColor = Color.Salmon
            ElseIf ret > 0 Then
                e.Appearance.BackColor = Color.FromArgb(198, 224, 180)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the linked record in a modal form only when CheckRecordID finds it in the named table.
    ''' </summary>
    Private Sub bbiOffnen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOffnen.ItemClick

        If gvData.FocusedRowHandle >= 0 Then
            ' An empty BRIRIVO_ID becomes "0", which converts to 0 for CheckRecordID.
            Dim bririvo_id As String = "0" & gvData.GetDataRow(gvData.FocusedRowHandle).Item("BRIRIVO_ID").ToString
            Dim bririvo_table As String = gvData.GetDataRow(gvData.FocusedRowHandle).Item("BRIRIVO_TABLE").ToString

            If CheckRecordID(bririvo_id, bririvo_table) Then
                C_Module.RunModalForm(bririvo_id, bririvo_table)
            End If
        End If
    End Sub

End Class
