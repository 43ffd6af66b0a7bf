' Drives a weekly work-plan form: it loads the days, workers, orders and plan entries for the week
' picker's date and hands them to a manager that builds one board per worker in an accordion.
' Unplanned orders appear as tiles that can be dragged onto those boards. Board events for add,
' move, delete and day remark come back to handlers here, which edit the shared in-memory plan
' list, set each entry's state and ask the manager to redraw. The ribbon gates editing: Edit
' unlocks Save and Cancel and freezes week navigation, and both Save and Cancel reload the current
' week.
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Views.Tile.ViewInfo
Imports DevExpress.XtraEditors.Repository

Imports System.ComponentModel
Imports System.Text

Imports MidetorLocCore.C_Loc

Imports LanviVo.C_MssgBox
Imports JalviVia.C_Layout
Imports LanviVo.C_Position
Imports CalbeTra.Tools.C_Types


Partial Public Class F_Terminplan
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Eigener Run-Code"

    ''' <summary>
    ''' The order matters: the manager must exist before data is shared, and the BoardCreated
    ''' handler must be attached before BuildAccordion so that every board it creates gets wired.
    ''' ShowDialog blocks until the form closes.
    ''' </summary>
    Public Sub Run()
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        FormatDatePicker()

        '28.02.2025
        dePlanWeek.EditValue = Now()

        Dim primaryKeyName = "ID"
        manager = New C_TerminPlanMannager(acData, primaryKeyName)

        LoadAllData()
        ' Passes the picker's current date along with the lists that the boards read.
        manager.SetSharedData(dtPlanItems, dtAuftrag, dtDays, getPlanDate)     'Detail-Daten übergeben

        ' Subscribe to BoardCreated
        AddHandler _
            manager.BoardCreated, _
            Sub(board As ucTerminWeekPlan)
                ' Routes each new board's events into the handlers below, which all work on the
                ' same dtPlanItems list.
                AddHandler board.OnClickDayBemerkung, AddressOf Me.HandleClickDayBemerkung
                AddHandler board.OnTerminPlanAdd, AddressOf Me.HandleTerminPlanAdd
                AddHandler board.OnTerminPlanChanged, AddressOf Me.HandleTerminPlanChanged
                AddHandler board.OnTerminPlanDel, AddressOf Me.HandleTerminPlanDel
            End Sub

        manager.BuildAccordion(dtAdr, 5)

        RefreshAuftrag()

        EnableButtons(True)

        LoadFormDX(Me)
        ' The picker's change handler skips reloads while isLoading is set, so it is cleared only
        ' after setup.
        isLoading = False
        ShowDialog()
    End Sub

#End Region

#Region "Button Bar"

    ''' <summary>
    ''' Sets the state of the buttons on the ribbon control
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' pValue True means view mode and False means edit mode. EnableButtons(False) enables
        ' Save, Cancel and the filter group, and disables Edit, Close, collapse, Prev and Next.
        EnabledGroupBoxDX(Not pValue, gcDatumFilter)
        bbiBearbeiten.Enabled = pValue
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiClose.Enabled = pValue
        bbiCollapseExpand.Enabled = bbiBearbeiten.Enabled

        sbNext.Enabled = bbiBearbeiten.Enabled
        sbPrev.Enabled = bbiBearbeiten.Enabled

        ' The week is locked whenever Save is enabled, because changing it would reload and
        ' replace dtPlanItems, dropping unsaved edits.
        dePlanWeek.ReadOnly = bbiSpeichern.Enabled

        ' The ?. operator skips the call while no manager exists.
        manager?.SetEditMode(Not pValue)
    End Sub

    'Save the current position of the form when the form is closed
    Private Sub F_Terminplan_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Pairs with LoadFormDX in Run, which restores what is stored here.
        SaveFormDX(Me)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Every query uses the same picker date, so all tables describe one week.
    ''' </summary>
    Public Sub LoadAllData()
        Dim datumPlan As Date = getPlanDate()

        dtDays = C_TerminPlan.getDS_WeekDay(datumPlan)
        dtAdr = C_TerminPlan.getDS_Arbeiter(datumPlan)
        dtAuftrag = PlanItem.FromTable(C_TerminPlan.getDS_Auftrag(datumPlan))

        weekBemerkung = C_TerminPlan.getWeekBemerkung(datumPlan)
        ' This snapshot is what SaveData compares against to decide whether the week remark
        ' changed.
        weekBemerkungOriginal = weekBemerkung
        ucrBemerkungWeek.Value = weekBemerkung
        Dim dt = C_TerminPlan.getDS_PlanAll(datumPlan)

        ' A fresh list on each load discards any in-memory edits, so the manager must receive it
        ' again through SetSharedData.
        dtPlanItems = New List(Of PlanItem)
        dtPlanItems.AddRange(PlanItem.FromTable(dt))
    End Sub

    ''' <summary>
    ''' Refreshes all Data within the form based on the entered Plan Date
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Sub RefreshData()
        ' Reload first, then share the new data, then rebuild the worker boards and the order
        ' tiles.
        LoadAllData()

        manager.SetSharedData(dtPlanItems, dtAuftrag, dtDays, getPlanDate) 'Detail-Daten übergeben
        manager.RefreshAccordion(dtAdr)            '  Refresh Overview Drivers

        RefreshAuftrag()
    End Sub

#End Region

#Region "GridControl Auftrag"

    Public Sub RefreshAuftrag()
        ' The tile view shows dtAuftrag, and each tile row is a PlanItem read back in
        ' ItemCustomize and on drag.
        gcDataAuftrag.DataSource = New BindingList(Of PlanItem)(dtAuftrag)
    End Sub


    ' Get the PlanDate for New Plan Item
    Private Function getPlanDate() As Date
        Return CDate(dePlanWeek.EditValue)
    End Function

#End Region

    ''' <summary>
    ''' Edit mode is read from the Save button state, which EnableButtons sets.
    ''' </summary>
    Private Function isEditable() As Boolean
        Return bbiSpeichern.Enabled
    End Function

#Region "UI - Load Date Picker"

    ''' <summary>
    ''' Format the Date Picker to show the week number
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub FormatDatePicker()
        ' tmp selects the week display format. With "AW" the second branch applies the custom
        ' formatter with "yyyy-aw".
        Dim tmp As String = "AW"
        With dePlanWeek.Properties
            .VistaCalendarViewStyle = DevExpress.XtraEditors.VistaCalendarViewStyle.Default
            .Mask.UseMaskAsDisplayFormat = False
            ' Typing uses the short-date mask, while display goes through the custom formatter
            ' because UseMaskAsDisplayFormat is off.
            .Mask.EditMask = "d"
            .ShowWeekNumbers = True
            If tmp = "WW" Then
                'den Dateformatprovider als Detegate zuweisen, der das Format ausgibt
                ' und somit das wechselnde Format der Jahreszahl verliert    
                .DisplayFormat.Format = New CalbeTra.DateWeekFormatter()
                .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                .DisplayFormat.FormatString = "yyyy-ww"
            ElseIf tmp = "AW" Then
                'den Dateformatprovider als Detegate zuweisen, der das Format ausgibt
                ' und somit das wechselnde Format der Jahreszahl verliert    
                .DisplayFormat.Format = New CalbeTra.DateWeekFormatter()
                .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                .DisplayFormat.FormatString = "yyyy-aw"
            End If
        End With
    End Sub

    Private Sub gcTransportFrei_MouseDown(sender As Object, e As MouseEventArgs) Handles gcDataAuftrag.MouseDown
        If e.Button = MouseButtons.Left Then
            ' The press point is kept for the drag threshold and for the hit test in MouseMove.
            _dragStartPoint = e.Location
        End If
    End Sub

    Private Sub gcTransportFrei_MouseMove(sender As Object, e As MouseEventArgs) Handles gcDataAuftrag.MouseMove
        If Not isEditable() Then Return
        If e.Button = MouseButtons.Left Then
            ' A drag starts only after a move of 5 pixels on either axis. A press at (10,10) and a
            ' move to (13,15) gives dy=5, which starts it.
            If Math.Abs(e.X - _dragStartPoint.X) >= 5 OrElse Math.Abs(e.Y - _dragStartPoint.Y) >= 5 Then

                ' The hit test uses the press position, so the dragged tile is the one under the
                ' cursor when the left button went down.
                Dim tileViewInfo As TileViewHitInfo = tileViewAuftrag.CalcHitInfo(_dragStartPoint)
                If tileViewInfo.RowHandle >= 0 Then
                    Dim row = TryCast(tileViewAuftrag.GetRow(tileViewInfo.RowHandle), PlanItem)
                    ' The payload is only the order ID. The receiving board reports it back as
                    ' pPlan.ID_Auftrag to HandleTerminPlanAdd.
                    If row IsNot Nothing Then gcDataAuftrag.DoDragDrop(row.ID_Auftrag, DragDropEffects.Copy)
                End If
            End If
        End If
    End Sub

    Private Sub tileViewAuftrag_ItemCustomize(sender As Object, e As TileViewItemCustomizeEventArgs) Handles tileViewAuftrag.ItemCustomize
        Dim item = TryCast(tileViewAuftrag.GetRow(e.RowHandle), PlanItem)
        If Not item Is Nothing Then
            ' Tag carries the order ID so the tile can be traced back to its order.
            e.Item.Tag = item.ID_Auftrag
            CType(e.Item.GetElementByName("eCaption"), TileItemElement).Text = item.Caption
            Dim eData = e.Item.GetElementByName("eData")
            Dim tileColor As Color
            ' The back color is applied only for a non-empty color string that parses to a
            ' non-Empty color. Otherwise the tile keeps the default appearance.
            If item.Color <> "" Then
                tileColor = C_TerminPlan.getTileColorFromString(item.Color)
                If tileColor <> Color.Empty Then
                    e.Item.AppearanceItem.Normal.BackColor = tileColor
                End If
            End If
            Dim sb = New StringBuilder()
            For Each pField In item.CustomFields
                If Not pField.IsNull Then
                    Dim cap = pField.Caption
                    ' After the first field is appended the builder is longer than 1, so a <br>
                    ' goes before every field except the first. Fields A=1 and B=2 give "…A… :
                    ' 1<br>…B… : 2".
                    If sb.Length > 1 Then
                        sb.Append("<br>")
                    End If
                    sb.Append($"<color=Gray><size=-1>{cap}</size></color> : {pField.Value}")
                End If
            Next
            CType(eData, TileItemElement).Text = sb.ToString()
        End If

    End Sub

#End Region

    Private Sub sbPrev_Click(sender As Object, e As EventArgs) Handles sbPrev.Click
        ' Moves one week back. The change fires EditValueChanged, which reloads the data.
        dePlanWeek.EditValue = getPlanDate.AddDays(-7)
    End Sub

    Private Sub sbNext_Click(sender As Object, e As EventArgs) Handles sbNext.Click
        dePlanWeek.EditValue = getPlanDate.AddDays(+7)
    End Sub

    Private Sub dePlanWeek_EditValueChanged(sender As Object, e As EventArgs) Handles dePlanWeek.EditValueChanged
        ' Ignores the change made to the picker during Run's setup.
        If isLoading Then Exit Sub
        RefreshData()
    End Sub

#Region "Event Handlers for TerminPlan-Board"

    Private Function HandleTerminPlanAdd(pPlan As PlanItem, datumPlan As Date) As Boolean
        ' The dropped order ID is matched against each order's ID. Returning False when it is not
        ' found tells the board the drop failed.
        Dim item = dtAuftrag.FirstOrDefault(Function(row) row.ID = pPlan.ID_Auftrag)
        If item Is Nothing Then Return False

        Dim pNewPlan = New PlanItem(item)       'create copy of "Auftrag"
        ' ID 0 with state New_ marks a row not yet stored. Only the target worker's board is
        ' redrawn.
        pNewPlan.ID = 0
        pNewPlan.ID_Adr = pPlan.ID_Adr
        pNewPlan.DatumPlan = datumPlan
        pNewPlan.State = PlanItemState.New_
        dtPlanItems.Add(pNewPlan)

        manager.RefreshFahrerBoard(pPlan.ID_Adr, dtPlanItems, dtAuftrag)
        Return True

    End Function

    Private Function HandleClickDayBemerkung(pPlan As PlanItem) As Boolean
        Dim isOK = C_TerminPlan.PlanData_Bemerkung(pPlan)
        ' When the remark dialog reports failure, nothing is redrawn. On success every board is
        ' refreshed, not just one.
        If Not isOK Then Return False
        manager.RefreshAllBoards(dtPlanItems, dtAuftrag, dtDays, getPlanDate)
        Return True
    End Function

    Private Function HandleTerminPlanChanged(pPlan As PlanItem, pOldDatum As Date, pNewDatum As Date) As Boolean
        textYes = "Kopie$"
        textNo = "Verschieben$"
        textCancel = "Abbrechen$"
        ' Yes copies the entry, No moves it, and Cancel reverts it. The three captions are set
        ' just before the box is shown.
        Dim answer = ucMssgBox("Terminplan geändert$", LanviVo.ucMssgBoxTyp.YesNoCancel, "", "")

        Select Case answer
            Case MsgBoxResult.Yes       '' Kopie
                ' Copy puts the original back on its old date and adds a New_ duplicate on the new
                ' date.
                pPlan.DatumPlan = pOldDatum
                Dim pNewPlan = New PlanItem(pPlan)
                pNewPlan.ID = 0
                pNewPlan.DatumPlan = pNewDatum
                pNewPlan.State = PlanItemState.New_
                dtPlanItems.Add(pNewPlan)
            Case MsgBoxResult.No        '' Verschieben
                ' Move keeps the date as passed in. The entry is marked Modified only if it was
                ' As_Is, so a New_ entry stays New_.
                If pPlan.State = PlanItemState.As_Is Then pPlan.State = PlanItemState.Modified
            Case Else                   '' abbrechen
                pPlan.DatumPlan = pOldDatum         '' no changes ... same datum as before
                manager.RefreshFahrerBoard(pPlan.ID_Adr, dtPlanItems, dtAuftrag)
                Return False
        End Select

        manager.RefreshFahrerBoard(pPlan.ID_Adr, dtPlanItems, dtAuftrag)
        Return True
    End Function

    Private Sub HandleTerminPlanDel(pPlan As PlanItem)
        Dim answer = LanviVo.C_MssgBox.Meldung("SI-GL-02", LanviVo.ucMssgBoxTyp.YesNo, "", "")

        If answer = MsgBoxResult.Yes Then
            ' An unsaved New_ entry is simply dropped. A stored entry stays in the list flagged
            ' Deleted for the save step.
            If pPlan.State = PlanItemState.New_ Then
                dtPlanItems.Remove(pPlan)
            Else
                pPlan.State = PlanItemState.Deleted
            End If
            manager.RefreshFahrerBoard(pPlan.ID_Adr, dtPlanItems, dtAuftrag)
        End If

    End Sub

#End Region

#Region "Save Data"

    Private Sub SaveData()
        ' A null remark becomes "", so clearing the field compares as a change against the loaded
        ' text.
        weekBemerkung = If(ucrBemerkungWeek.Value, "")
        Dim isBemerkungChanged = (weekBemerkung <> weekBemerkungOriginal)
        C_TerminPlan.SavePlan(getPlanDate(), dtPlanItems, weekBemerkung, isBemerkungChanged)
    End Sub

#Region "Clicks on Ribbonmenue | Buttons"

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' After saving, the form returns to view mode and reloads so the boards show the stored
        ' state.
        SaveData()
        EnableButtons(True)
        RefreshData()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Cancel discards in-memory edits by reloading the week from storage.
        EnableButtons(True)
        RefreshData()
    End Sub

#End Region

#End Region

End Class
