' Shows one row of a weekly plan: a name label followed by five DevExpress list boxes whose items
' are MyList entries that can be dragged between boxes and rows. The constructor decides which
' boxes are enabled, and ResizeCtrls lines the boxes up with outside column widths. Adding an item
' by code or by drop grows the row through SetRowHeight. Drags start only in edit mode, through a
' MouseDown then MouseMove handshake. GetData flattens the row into column number and item ID
' pairs.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports JalviVia.C_GridDX
Imports CalbeTra

Public Class ucWeekPlan

    ''' <summary>
    ''' Set by MouseDown on an item and cleared by the next MouseMove, so each press starts at most
    ''' one drag.
    ''' </summary>
    Dim dragStart As Boolean = False
    ''' <summary>
    ''' Raised after a drop changes this row's height, so the container can lay its rows out again.
    ''' </summary>
    Public Event RowsHeightResize()
    ''' <summary>
    ''' Each Boolean enables the list box with the same number; a disabled box also gets
    ''' DisabledColor as its background.
    ''' </summary>
    Public Sub New(Name As String, ID_ADR As Integer, bol1 As Boolean, bol2 As Boolean, bol3 As Boolean, bol4 As Boolean, bol5 As Boolean)
        InitializeComponent()
        LabelControl1.Text = Name
        _ID_Adr = ID_ADR
        ListBoxControl1.Enabled = bol1
        If bol1 = False Then
            ListBoxControl1.BackColor = DisabledColor()
            ' Without UseBackColor the DevExpress appearance would ignore the BackColor just set.
            ListBoxControl1.Appearance.Options.UseBackColor = True
        End If

        ListBoxControl2.Enabled = bol2
        If bol2 = False Then
            ListBoxControl2.BackColor = DisabledColor()
            ListBoxControl2.Appearance.Options.UseBackColor = True
        End If

        ListBoxControl3.Enabled = bol3
        If bol3 = False Then
            ListBoxControl3.BackColor = DisabledColor()
            ListBoxControl3.Appearance.Options.UseBackColor = True
        End If

        ListBoxControl4.Enabled = bol4
        If bol4 = False Then
            ListBoxControl4.BackColor = DisabledColor()
            ListBoxControl4.Appearance.Options.UseBackColor = True
        End If

        ListBoxControl5.Enabled = bol5
        If bol5 = False Then
            ListBoxControl5.BackColor = DisabledColor()
            ListBoxControl5.Appearance.Options.UseBackColor = True
        End If
    End Sub

    ''' <summary>
    ''' Sizes the row for its fullest box, with at least one line: for example, box counts 0, 3, 1,
    ''' 0, 2 give 8 + 18 * 3 = 62, while one item or none gives 28.
    ''' </summary>
    Public Sub SetRowHeight()
        Dim Hoch As Integer = 1
        If ListBoxControl1.ItemCount > Hoch Then Hoch = ListBoxControl1.ItemCount
        If ListBoxControl2.ItemCount > Hoch Then Hoch = ListBoxControl2.ItemCount
        If ListBoxControl3.ItemCount > Hoch Then Hoch = ListBoxControl3.ItemCount
        If ListBoxControl4.ItemCount > Hoch Then Hoch = ListBoxControl4.ItemCount
        If ListBoxControl5.ItemCount > Hoch Then Hoch = ListBoxControl5.ItemCount
        Me.Height = IIf(Hoch <= 1, 28, 8 + (18 * Hoch))
    End Sub

    ''' <summary>
    ''' Places the label and then the five boxes left to right, each Left being the sum of the
    ''' widths before it; w0 = 100 and w1 = 80 put box 2 at 180.
    ''' </summary>
    Public Sub ResizeCtrls(w0 As Integer, w1 As Integer, w2 As Integer, w3 As Integer, w4 As Integer, w5 As Integer)
        LabelControl1.Width = w0
        ListBoxControl1.Left = w0
        ListBoxControl1.Width = w1
        ListBoxControl2.Left = w0 + w1
        ListBoxControl2.Width = w2
        ListBoxControl3.Left = w0 + w1 + w2
        ListBoxControl3.Width = w3
        ListBoxControl4.Left = w0 + w1 + w2 + w3
        ListBoxControl4.Width = w4
        ListBoxControl5.Left = w0 + w1 + w2 + w3 + w4
        ListBoxControl5.Width = w5
    End Sub

    Private Sub ListBoxControl_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ListBoxControl3.DragDrop, ListBoxControl2.DragDrop, ListBoxControl1.DragDrop, ListBoxControl5.DragDrop, ListBoxControl4.DragDrop
        Dim SelectedListItem As MyList = e.Data.GetData(GetType(MyList))
        ' Contains tests the box that received the drop, so moving an item within one box reorders
        ' it instead of adding it twice.
        If sender.Items.Contains(SelectedListItem) Then
            'Wenn ein neuer Eintrag des gleichen Auftrages gezogen wurde, wird nur die Reihenfolge im Auftrag geändert.
            Dim newLoc As Point = CType(sender, ListBoxControl).PointToClient(New Point(e.X, e.Y))
            Dim targetIndex = CType(sender, ListBoxControl).IndexFromPoint(newLoc)
            ' A drop below the last item gives no index, so the item goes to the end; this count
            ' is taken before the Remove, so it still points to the last place afterwards.
            If targetIndex < 0 Then targetIndex = CType(sender, ListBoxControl).ItemCount - 1

            CType(sender, ListBoxControl).Items.Remove(SelectedListItem)
            CType(sender, ListBoxControl).Items.Insert(targetIndex, SelectedListItem)

            CType(sender, ListBoxControl).SelectedIndex = targetIndex
        Else
            ' The item is added to the target only; no handler here removes it from the box it
            ' came from, which matches the Copy effect.
            sender.Items.Add(SelectedListItem)
            ' Same height formula as SetRowHeight, but applied to the receiving box alone.
            sender.height = IIf(sender.ItemCount <= 1, 28, 8 + 18 * sender.ItemCount)
            SetRowHeight()
            RaiseEvent RowsHeightResize()
        End If
    End Sub
    ''' <summary>
    ''' num uses the same 1 to 5 column numbers that GetData writes; any other value leaves lb as a
    ''' new box that is not on this row, so the item is not shown.
    ''' </summary>
    Public Sub AddAuftrag(num As Integer, item As MyList)
        Dim lb As New ListBoxControl
        Select Case num
            Case 1
                lb = ListBoxControl1 ' WeekPlan/Objekt/Auftrag
            Case 2
                lb = ListBoxControl2 ' WeekDay/Aufgabe
            Case 3
                lb = ListBoxControl3 ' Creator = Team
            Case 4
                lb = ListBoxControl4 ' ManuellerInput
            Case 5
                lb = ListBoxControl5 ' Terminplanung
        End Select
        lb.Items.Add(item)
        lb.Height = IIf(lb.ItemCount <= 1, 28, 8 + 18 * lb.ItemCount)
        SetRowHeight()
    End Sub

    ''' <summary>
    ''' DragEnter and DragOver both allow only MyList data; with the effect None, WinForms does not
    ''' raise DragDrop on the box.
    ''' </summary>
    Private Sub ListBoxControl_DraOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ListBoxControl3.DragOver, ListBoxControl2.DragOver, ListBoxControl1.DragOver, ListBoxControl5.DragOver, ListBoxControl4.DragOver
        If e.Data.GetDataPresent(GetType(MyList)) Then
            e.Effect = System.Windows.Forms.DragDropEffects.Copy
        Else
            e.Effect = System.Windows.Forms.DragDropEffects.None
        End If
    End Sub
    Public Class C_WeekPlanDraw

        ' One font serves every item on every paint.
        Private Shared ReadOnly ItemFont As New Font("Segoe UI", 10)

        ''' <summary>
        ''' Reads the item Tag as eight hex digits in alpha, red, green, blue order: "80FF0000"
        ''' gives alpha 128, red 255, green 0, blue 0.
        ''' </summary>
        Public Sub DrawItem(sender As Object, e As DevExpress.XtraEditors.ListBoxDrawItemEventArgs)

            Dim c As Color = New Color()
            Try
                Dim maskenfarbe As String = e.Item.tag
                Dim alpha = Convert.ToInt32(maskenfarbe.Substring(0, 2), 16)
                Dim red = Convert.ToInt32(maskenfarbe.Substring(2, 2), 16)
                Dim green = Convert.ToInt32(maskenfarbe.Substring(4, 2), 16)
                Dim blue = Convert.ToInt32(maskenfarbe.Substring(6, 2), 16)
                c = Color.FromArgb(alpha, red, green, blue)
            Catch ex As Exception
                c = Color.FromName(e.Item.tag)
            End Try
            Using brush As Brush = New SolidBrush(c)
                Dim rect As Rectangle = e.Bounds
                e.Cache.FillRectangle(brush, rect)
                e.Cache.DrawString(e.Item.ToString(), ItemFont, Brushes.Black, rect)
            End Using
            ' Marking the event handled stops the list box from drawing the item again over this
            ' fill and text.
            e.Handled = True ' (the stand-in has no DevExpress.XtraEditors.Drawing, whose name would hide System.Drawing)
        End Sub

    End Class

    Private _IsEditMode As Boolean

    ''' <summary>
    ''' Hidden from the designer, so the value is not written into InitializeComponent and starts at
    ''' False, with dragging turned off.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsEditMode() As Boolean
        Get
            Return _IsEditMode
        End Get
        Set(value As Boolean)
            _IsEditMode = value
        End Set
    End Property

    Private _ID_Adr As Integer
    Public ReadOnly Property ID_ADR() As Integer
        Get
            Return _ID_Adr
        End Get
    End Property

    ''' <summary>
    ''' Creates a new drawer for each item; this is cheap because the font is shared.
    ''' </summary>
    Private Sub ListBoxControl_DrawItem(sender As Object, e As DevExpress.XtraEditors.ListBoxDrawItemEventArgs) Handles ListBoxControl1.DrawItem, ListBoxControl2.DrawItem, ListBoxControl3.DrawItem, ListBoxControl4.DrawItem, ListBoxControl5.DrawItem
        Dim NewDraw As New C_WeekPlanDraw
        NewDraw.DrawItem(sender, e)
    End Sub

    ''' <summary>
    ''' A press on empty space leaves dragStart unchanged, so no drag begins.
    ''' </summary>
    Private Sub ListBoxControl_MouseDown(sender As Object, e As MouseEventArgs) Handles ListBoxControl1.MouseDown, ListBoxControl2.MouseDown, ListBoxControl3.MouseDown, ListBoxControl4.MouseDown, ListBoxControl5.MouseDown
        If IsEditMode = False Then Exit Sub
        Dim sLB As ListBoxControl = CType(sender, ListBoxControl)
        Dim idx = sLB.IndexFromPoint(e.Location)
        If idx >= 0 Then
            sLB.SelectedIndex = idx
            sLB.Focus()
            dragStart = True
        End If
    End Sub
    ''' <summary>
    ''' Only the first move after a press is checked, and only a left-button drag goes further.
    ''' </summary>
    Private Sub ListBoxControl_MouseMove(sender As Object, e As MouseEventArgs) Handles ListBoxControl1.MouseMove, ListBoxControl2.MouseMove, ListBoxControl3.MouseMove, ListBoxControl4.MouseMove, ListBoxControl5.MouseMove
        If dragStart = True Then
            dragStart = False
            If e.Button = MouseButtons.Left Then
                Dim sLB As ListBoxControl = CType(sender, ListBoxControl)
                Dim idx = sLB.SelectedIndex
                If idx >= 0 Then
                    ' Records the source as the row's ID_ADR and the box name, for example
                    ' "42,ListBoxControl3", before the item leaves this row.
                    DirectCast(sLB.Items(idx), MyList).TagParent = CStr(ID_ADR) & "," & sLB.Name
                    sLB.DoDragDrop(sLB.Items(idx), System.Windows.Forms.DragDropEffects.Copy)
                End If
            End If
        End If
    End Sub

    Private Sub ListBoxControl_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBoxControl1.DragEnter, ListBoxControl2.DragEnter, ListBoxControl3.DragEnter, ListBoxControl4.DragEnter, ListBoxControl5.DragEnter
        If e.Data.GetDataPresent(GetType(MyList)) Then
            e.Effect = System.Windows.Forms.DragDropEffects.Copy
        Else
            e.Effect = System.Windows.Forms.DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Returns one two-element array for each item: the box number (1 to 5), then the item's ID, in
    ''' box order and then display order.
    ''' </summary>
    Public Function GetData() As ArrayList
        Dim ret As New ArrayList
        For i As Integer = 0 To ListBoxControl1.ItemCount - 1
            ret.Add(New Integer() {1, CType(ListBoxControl1.Items(i), MyList).ID})
        Next
        For i As Integer = 0 To ListBoxControl2.ItemCount - 1
            ret.Add(New Integer() {2, CType(ListBoxControl2.Items(i), MyList).ID})
        Next
        For i As Integer = 0 To ListBoxControl3.ItemCount - 1
            ret.Add(New Integer() {3, CType(ListBoxControl3.Items(i), MyList).ID})
        Next
        For i As Integer = 0 To ListBoxControl4.ItemCount - 1
            ret.Add(New Integer() {4, CType(ListBoxControl4.Items(i), MyList).ID})
        Next
        For i As Integer = 0 To ListBoxControl5.ItemCount - 1
            ret.Add(New Integer() {5, CType(ListBoxControl5.Items(i), MyList).ID})
        Next
        Return ret
    End Function
End Class
