' Sends one email per row of dtEmail on a background worker and mirrors the progress in the grid
' and the form title. DoWork walks the rows and picks a sender class from BRIRIVO_TABLE. After
' each row it reports a small result object, so ProgressChanged can update that row's data and
' advance the progress bar on the UI thread. RunWorkerCompleted shows the summary only when the
' run was not cancelled and had no error. The grid's STATUS column is computed per row from the
' same data.
Imports System.Threading
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports CalbeTra.FwGlobal

Partial Public Class F_BRIRIVO_EmailSend
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Felddefinitionen"

#End Region

#Region "Event-Handler"

  Private Sub gvData_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
    ' Re-evaluates the buttons on each focus change, passing whether cancel is currently enabled.
    EnableButtons(bbiAbbrechen.Enabled)
  End Sub

  Private Sub gvDatat_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvData.DoubleClick
    Dim currView As GridView
    Dim GridPoint As Point
    Dim HitInfo As GridHitInfo

    ' A double click opens the row only if the open button is usable, and only when the hit test
    ' lands on a row, not on a header or empty space.
    If bbiOffnen.Enabled = True And bbiOffnen.Visibility = BarItemVisibility.Always Then
      currView = CType(sender, GridView)
      GridPoint = currView.GridControl.PointToClient(Control.MousePosition)
      HitInfo = currView.CalcHitInfo(GridPoint)
      If HitInfo.InRow Then
        bbiOffnen.PerformClick()
      End If
    End If
  End Sub

  Private Sub gvData_CustomUnboundColumnData(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles gvData.CustomUnboundColumnData
    Dim currId As Integer

    Select Case e.Column.FieldName
      Case "STATUS"
        If e.IsGetData Then
          ' STATUS is an unbound column, so its value is looked up by the row's ID each time the
          ' grid asks for it.
          currId = Convert.ToInt32(gvData.GetListSourceRowCellValue(e.ListSourceRowIndex, "ID"))
          e.Value = GetStatus(currId)
        End If
    End Select
  End Sub

  Private Function bgwErstellung_DoWork(ByVal s As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) As Integer
    Dim bgw As System.ComponentModel.BackgroundWorker = CType(s, System.ComponentModel.BackgroundWorker)
    Dim ok As Boolean = False
    Dim idString As String
    Dim bririvoString As String
    Dim bririvoTable As String
    Dim doSend As Boolean
    Dim fehler As String

    For i = 0 To dtEmail.Rows.Count - 1
      ' This throttles sending to 250 ms per row, so 40 rows take at least 10 s.
      Thread.Sleep(250)
      ' The leading "0" still yields a valid integer, e.g. "42" becomes "042", which becomes 42.
      idString = "0" & dtEmail.Rows(i).Item("ID").ToString
      bririvoString = "0" & dtEmail.Rows(i).Item("BRIRIVO_ID").ToString
      bririvoTable = dtEmail.Rows(i).Item("BRIRIVO_TABLE").ToString

      doSend = True
      ' Rows already processed, or whose record fails CheckRecordID, are skipped but still
      ' reported.
      If CBool(dtEmail.Rows(i).Item("IST_VERARBEITET")) = True Then
        doSend = False
      Else
        If CheckRecordID(CInt(bririvoString), bririvoTable) = False Then
          doSend = False
        End If
      End If

      If doSend Then
        fehler = ""

        ok = False
        ' If the table name matches none of these, ok stays False and the row is reported as
        ' failed with an empty error text.
        If bririvoTable = "TRANSPORTAUFTRAG" Then
          ok = C_BririvoTransport.send_JALVEVIA_Email(Me, CInt(bririvoString), True, fehler)
        ElseIf bririvoTable = "ANLIEFERBESTAETIGUNG" Then
          ok = C_BririvoAnlieferbestatig.send_JALVEVIA_Email(Me, CInt(bririvoString), True, fehler)
        ElseIf bririvoTable = "BEREITSMELDUNG" Then
          ok = C_BririvoBereitstellung.send_JALVEVIA_Email(Me, CInt(bririvoString), True, fehler)
        ElseIf bririvoTable = "LIEFERSCHEIN" Then
          ok = C_BririvoLieferschein.send_JALVEVIA_Email(Me, CInt(bririvoString), True, fehler)
        ElseIf bririvoTable = "ANNAHMESCHEIN" Then
          ok = C_BririvoAnnahmeschein.send_JALVEVIA_Email(Me, CInt(bririvoString), True, fehler)
        End If

        bgw.ReportProgress(i, New With {.ID = idString, .IS_OK = If(ok, 1, -1), .FEHLER = If(ok, "", fehler), .PROCESSED = 1})
      Else
        ' Skipped rows report PROCESSED = 0, so ProgressChanged refreshes them without calling
        ' UpdateData.
        bgw.ReportProgress(i, New With {.ID = idString, .IS_OK = 1, .FEHLER = "", .PROCESSED = 0})
      End If

      ' Cancellation is checked only after the current row has been sent and reported.
      If bgwEmail.CancellationPending Then
        e.Cancel = True
        Return 0
      End If
    Next

    Return 1

  End Function

  Private Function bgwErstellung_RunWorkerCompleted(s As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) As Integer
    If Not e.Cancelled Then
      If e.Error Is Nothing Then
        ShowResult()
      End If
    End If

    Return 1
  End Function

  Private Function bgwErstellung_ProgressChanged(s As Object, e As System.ComponentModel.ProgressChangedEventArgs) As Integer
    Dim lastProgress As Integer = e.ProgressPercentage

    Dim resultInfo As Object = e.UserState
    ' UserState is an anonymous object, so its members are read by late binding.
    Dim currID As Integer = CInt(resultInfo.ID)
    Dim isOk As Boolean = resultInfo.IS_OK = 1
    Dim isProcessed As Boolean = resultInfo.PROCESSED = 1
    Dim fehler As String = CStr(resultInfo.FEHLER)

    If isProcessed Then
      UpdateData(currID, isOk, fehler)
    End If

    gvData.RefreshRow(GetRowHandleByID(currID))
    pcStatus.PerformStep()
    pcStatus.Update()
    ' ProgressPercentage carries the row index, so the first of 5 rows shows "1/5".
    Me.Text = CStr(lastProgress + 1) & "/" & CStr(dtEmail.Rows.Count) & "       " & ColString("3160")
    System.Windows.Forms.Application.DoEvents()

    Return 1
  End Function

#End Region

#Region "Funktionen"

  Private Sub RefreshGridData()
    gvData.RefreshData()
  End Sub

#End Region

End Class
