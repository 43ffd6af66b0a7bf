' Fills a DevExpress accordion with one element per DataTable row and puts a ucTerminWeekPlan
' board into each element, building a board only when its element is first expanded. Each
' element's Tag holds an AccordionRowInfo with the row's key and the row itself. The expand
' handler, the refresh methods and the per-key lookup use this to get back to the data. A
' dictionary of expand states by key outlives RefreshAccordion, so elements that were open stay
' open after a rebuild. SetSharedData must run before boards are created if they are to be filled;
' SetEditMode and the Refresh methods then push changes into boards that already exist.
Imports System.Data
Imports DevExpress.XtraBars.Navigation

Public Class C_TerminPlanMannager

    Private ReadOnly _accordion As AccordionControl
    Private ReadOnly _keyColumnName As String
    ''' <summary>
    ''' Keys are the boxed values of the key column and are matched by value equality, so the key
    ''' column must keep the same type across refreshes; an Int32 key and an Int64 key with equal
    ''' numbers do not match.
    ''' </summary>
    Private ReadOnly _expandedState As New Dictionary(Of Object, Boolean)

    Private _planItems As List(Of PlanItem)
    Private _dtAuftrag As List(Of PlanItem)
    Private _dtDays As DataTable
    Private _planDate As DateTime
    Private _isEditMode As Boolean = True

    Public Sub New(accordion As AccordionControl, keyColumnName As String)
        _accordion = accordion
        _keyColumnName = keyColumnName

        ' Every change to an element's expand state ends up in OnElementExpandedChanged, whether
        ' the user makes it or code such as CollapseExpandData does.
        AddHandler _accordion.ExpandStateChanged, AddressOf OnElementExpandedChanged
    End Sub
    ''' <summary>
    ''' Accordion mit DataTable befüllen
    ''' Nur die ersten autoExpandCount Zeilen werden aufgeklappt und geladen
    ''' </summary>
    Public Sub BuildAccordion(dt As DataTable, autoExpandCount As Int32)

        ' BeginUpdate and EndUpdate sit in Try/Finally so the accordion is unlocked even when a
        ' row throws, for example on a missing CAPTION column.
        _accordion.BeginUpdate()
        Try
            _accordion.Elements.Clear()
            ' Clearing the state here throws away earlier open and closed choices, unlike
            ' RefreshAccordion, which keeps them.
            _expandedState.Clear()

            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row = dt.Rows(i)

                ' Example: with 5 rows and autoExpandCount 3, rows 0 to 2 open with their boards
                ' built now, while rows 3 and 4 stay collapsed and empty until opened; zero or a
                ' negative count opens none.
                Dim autoExpand = i < autoExpandCount ' Nur die ersten autoExpandCount aufklappen

                Dim elem = CreateElementForRow(row, autoExpand)
                _accordion.Elements.Add(elem)
            Next
        Finally
            _accordion.EndUpdate()
        End Try
    End Sub
    Public Sub RefreshAccordion(dt As DataTable)
        'First save the state of expanded elements
        Me.getExpandState()

        _accordion.BeginUpdate()
        Try
            _accordion.Elements.Clear()

            For Each row As DataRow In dt.Rows
                Dim key = row(_keyColumnName)

                Dim expand As Boolean
                ' A key not seen before starts collapsed, so a newly added row appears closed.
                If Not _expandedState.TryGetValue(key, expand) Then
                    expand = False
                End If

                Dim elem = CreateElementForRow(row, expand)
                _accordion.Elements.Add(elem)
            Next

            ' Cleanup: Alte Keys entfernen, wenn Zeile weg ist
            Dim currentKeys = New HashSet(Of Object)(dt.Rows.Cast(Of DataRow)().[Select](Function(r) r(_keyColumnName)))

            ' ToList takes a snapshot of the keys, because removing entries while enumerating Keys
            ' directly would throw.
            For Each oldKey In _expandedState.Keys.Where(Function(k) Not currentKeys.Contains(k)).ToList()
                _expandedState.Remove(oldKey)
            Next
        Finally
            _accordion.EndUpdate()
        End Try
    End Sub
    Private Function CreateElementForRow(row As DataRow, expand As Boolean) As AccordionControlElement
        Dim key = row(_keyColumnName)

        Dim elem As New AccordionControlElement() With {
            .Style = ElementStyle.Item,
            .Text = BuildHeaderText(row)
        }

        Dim container As New AccordionContentContainer() With {
            .Size = New Size(500, 300)
        }
        elem.ContentContainer = container

        ' Row-Info merken
        elem.Tag = New AccordionRowInfo(key, row)

        ' Status speichern
        _expandedState(key) = expand
        elem.Expanded = expand

        If expand Then
            LoadUserControlIntoElement(elem, row)
        End If

        Return elem
    End Function
    Private Sub OnElementExpandedChanged(sender As Object, e As ExpandStateChangedEventArgs)
        Dim elem = e.Element
        Dim info = TryCast(elem.Tag, AccordionRowInfo)
        If info Is Nothing Then Return

        _expandedState(info.Key) = elem.Expanded

        ' A board is loaded only while the container is still empty, so collapsing and
        ' re-expanding keeps the existing board instead of adding a second one. If there is no
        ' container, the null-propagated test is not True and nothing loads.
        If elem.Expanded AndAlso elem.ContentContainer?.Controls?.Count = 0 Then
            LoadUserControlIntoElement(elem, info.Row)
        End If
    End Sub
    Public Event BoardCreated(ctrl As ucTerminWeekPlan)
    Private Sub LoadUserControlIntoElement(element As AccordionControlElement, row As DataRow)
        Dim ctrl As New ucTerminWeekPlan() With {.Dock = DockStyle.Fill}
        ' Without shared data the board is added blank, with no context or plan, but it is still
        ' announced through BoardCreated.
        If _planItems IsNot Nothing Then 'SetShared Data wurde bereits gesetzt, also Board befüllen
            ctrl.SetContext(row, _planDate, _dtDays)
            ctrl.InitBoard()
            ctrl.IsEditMode = _isEditMode
            ctrl.RefreshPlan(_planItems, _dtAuftrag)
        End If

        element.ContentContainer.Controls.Add(ctrl)
        ' Event botschaft verbreiten, dass ein neues Board hinzugefügt wurde
        RaiseEvent BoardCreated(ctrl)
    End Sub
    Private Function BuildHeaderText(row As DataRow) As String
        ' The accordion table must have a CAPTION column, because the DataRow indexer throws when
        ' the column is absent.
        Return row("CAPTION").ToString()
    End Function

    Public Sub CollapseExpandData(pExpand As Boolean)
        For Each elem As AccordionControlElement In _accordion.Elements
            ' Dies triggert automatisch ExpandStateChanged und addiert Board, wenn nicht vorhanden
            elem.Expanded = pExpand
        Next
    End Sub
    ''' <summary>
    ''' RefreshAccordion calls this before it clears the elements, because after the clear their
    ''' Expanded flags can no longer be read.
    ''' </summary>
    Private Sub getExpandState()

        For Each elem As AccordionControlElement In _accordion.Elements
            Dim info = TryCast(elem.Tag, AccordionRowInfo)
            If info Is Nothing Then Continue For

            _expandedState(info.Key) = elem.Expanded
        Next
    End Sub

    ''' <summary>
    ''' Daten in alle Boards eintragen
    ''' </summary>
    Public Sub SetSharedData(planItems As List(Of PlanItem),
                             dtTAFrei As List(Of PlanItem),
                             dtDays As DataTable,
                             planDate As DateTime)
        ' Only the references are stored. Boards already shown are not touched; these values feed
        ' boards created afterwards.
        _planItems = planItems
        _dtAuftrag = dtTAFrei
        _dtDays = dtDays
        _planDate = planDate
    End Sub

    ''' <summary>
    ''' EditMode an alle Boards weitergeben
    ''' </summary>
    Public Sub SetEditMode(pIsEditMode As Boolean)
        ' The mode is stored so that boards created later start in it. Elements whose board was
        ' never loaded are skipped.
        _isEditMode = pIsEditMode
        For Each elem As AccordionControlElement In _accordion.Elements
            Dim ctrl = TryCast(elem.ContentContainer?.Controls.OfType(Of ucTerminWeekPlan).FirstOrDefault(), ucTerminWeekPlan)
            If ctrl IsNot Nothing Then
                ctrl.IsEditMode = pIsEditMode
            End If
        Next
    End Sub
    ''' <summary>
    ''' Alle Boards mit geänderter Datumsauswahl neu befüllen
    ''' </summary>
    Public Sub RefreshAllBoards(
      planItems As List(Of PlanItem),
      dtTAFrei As List(Of PlanItem),
      dtDays As DataTable,
      planDate As DateTime)

        ' The arguments go straight into existing boards and are not stored, so boards created
        ' later still get the data from the last SetSharedData call. InitBoard is not called again
        ' here.
        For Each elem As AccordionControlElement In _accordion.Elements
            Dim ctrl = TryCast(elem.ContentContainer?.Controls.OfType(Of ucTerminWeekPlan).FirstOrDefault(), ucTerminWeekPlan)
            If ctrl IsNot Nothing Then

                Dim info = TryCast(elem.Tag, AccordionRowInfo)
                If info IsNot Nothing Then
                    ctrl.SetContext(info.Row, planDate, dtDays)
                    ctrl.RefreshPlan(planItems, dtTAFrei)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Einzelnen Fahrer done Board refreshen 
    ''' </summary>
    Public Sub RefreshFahrerBoard(idAdr As Int32, planItems As List(Of PlanItem), dtTAFrei As List(Of PlanItem))
        For Each elem As AccordionControlElement In _accordion.Elements
            Dim info = TryCast(elem.Tag, AccordionRowInfo)
            If info Is Nothing Then Continue For

            ' The loop stops at the first element whose key equals idAdr. Only the plan items are
            ' refreshed, not the context, and nothing happens if that element's board was never
            ' loaded.
            If info.Key = idAdr Then
                Dim ctrl = TryCast(elem.ContentContainer?.Controls.OfType(Of ucTerminWeekPlan).FirstOrDefault(), ucTerminWeekPlan)
                If ctrl Is Nothing Then
                    Exit For
                End If
                ctrl.RefreshPlan(planItems, dtTAFrei)
                Exit For
            End If
        Next
    End Sub
End Class

''' <summary>
''' Stored in each accordion element's Tag to tie the element to its source row and key.
''' </summary>
Public Class AccordionRowInfo
    Public ReadOnly Property Key As Object
    Public ReadOnly Property Row As DataRow

    Public Sub New(key As Object, row As DataRow)
        Me.Key = key
        Me.Row = row
    End Sub
End Class
