' Loads the open orders into a grid, gives each row a pastel colour derived from its ID, and lets
' orders be dragged between this grid and the week-plan list boxes in Panel1. AuftragGrid fills
' the table, and GetCachedColor, GenerateColor and FromHsv compute each row's RowColor value,
' which gvAuftrag_RowStyle later paints. A drag needs three steps in order: MouseDown sets the
' shared dragStart flag, only while bbiSpeichern is enabled; MouseMove clears it and starts
' DoDragDrop with a MyList item; DragEnter accepts only MyList data. Dropping an item that came
' from a week plan removes it from its source list box.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports MidetorNGgen
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars

Partial Public Class F_TerminPlan2
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub AuftragGrid()
        ' Lists orders with no DATUM_ABSCHLIESEN value, joined to the latest DATUM_PLAN of each
        ' order, with the ACL filter spliced in before ORDER BY. Orders that were never planned
        ' keep a null DATUM_PLAN through the LEFT JOIN.
        Dim dt As DataTable = C_Data.Table("SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME,A.DATUM_PLAN FROM AUFTRAG_KOPF LEFT JOIN (SELECT MAX(DATUM_PLAN) DATUM_PLAN,ID_AUFTRAG_KOPF FROM TERMIN_PLAN GROUP BY ID_AUFTRAG_KOPF) A ON A.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " & C_Selection.ACL("AUFTRAG_KOPF", C_SharedData.ID_ACL) & " ORDER BY A.DATUM_PLAN DESC,AUFTRAG_KOPF.NUMMER")

        ' Every row stores its colour in the table, so RowStyle and the drag code read it back
        ' instead of computing it again.
        dt.Columns.Add("RowColor", GetType(Color))
        For Each dr As DataRow In dt.Rows
            dr.Item("RowColor") = GetCachedColor(dr.Item("ID"))
        Next

        gcAuftrag.DataSource = dt
        With gvAuftrag
            ' Hides every column except the three named ones. ID and RowColor stay in the data
            ' source because the drag code reads them.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "NUMMER"
                        .Columns(i).Caption = "Auftragsnummer"
                    Case "NAME"
                        .Columns(i).Caption = "Auftragsname"
                    Case "DATUM_PLAN"
                        .Columns(i).Caption = "Zuletzt verwendet"
                        .Columns(i).ColumnEdit = C_GridDX.FormatColDate()
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next

        End With

        Dim rowColor As Color = Drawing.Color.AliceBlue
    End Sub

    ''' <summary>
    ''' Memoizes colours in _colorCache, so GenerateColor runs once per key. A key of Nothing gets
    ''' white and is not cached.
    ''' </summary>
    Private Function GetCachedColor(ByVal key As Object) As Color
        If key Is Nothing Then
            Return Color.White
        End If

        Dim lookUpKey As Object = key
        Dim cached As Color

        If _colorCache.TryGetValue(lookUpKey, cached) Then
            Return cached
        End If

        cached = GenerateColor(lookUpKey)
        _colorCache(lookUpKey) = cached
        Return cached
    End Function
    Private Function GenerateColor(ByVal key As Object) As Color
        ' Maps the key's hash code to a hue from 0 to 359. An integer ID of 725 hashes to itself,
        ' and 725 Mod 360 gives hue 5. Math.Abs throws OverflowException for a hash of
        ' Integer.MinValue.
        Dim hue As Single = Math.Abs(key.GetHashCode()) Mod 360
        Return FromHsv(hue, 0.35F, 0.92F)
    End Function
    Public Function FromHsv(h As Single, s As Single, v As Single) As Color
        ' Converts HSV to RGB: c is the chroma, x is the second-largest component and m lifts all
        ' three channels to the value level. The sector is taken Mod 6, so h = 360 wraps to sector
        ' 0.
        Dim c As Integer = CInt(v * s * 255)
        Dim x As Integer = CInt(c * (1 - Math.Abs((h / 60) Mod 2 - 1)))
        Dim m As Integer = CInt(v * 255 - c)

        Dim r, g, b As Integer

        ' With h = 5, s = 0.35 and v = 0.92, c is 82, x is 7 and m is 153. The sector is 0,
        ' giving red 235, green 160, blue 153.
        Select Case CInt(Math.Floor(h / 60)) Mod 6
            Case 0 : r = c : g = x : b = 0
            Case 1 : r = x : g = c : b = 0
            Case 2 : r = 0 : g = c : b = x
            Case 3 : r = 0 : g = x : b = c
            Case 4 : r = x : g = 0 : b = c
            Case 5 : r = c : g = 0 : b = x
        End Select

        ' c + m equals CInt(v * 255), so each channel stays within 0 to 255 when v and s are
        ' between 0 and 1.
        Return Color.FromArgb(r + m, g + m, b + m)
    End Function
    ''' <summary>
    ''' Returns Monday to Friday of an ISO week, where week 1 is the week containing 4 January. Both
    ''' arguments are strings, and non-numeric text makes CInt or CDbl throw.
    ''' </summary>
    Public Function GetDaysOfWeek(ByVal weekNumber As String, ByVal year As String) As List(Of Date)
        Dim result As New List(Of Date)
        Dim year2 As Integer = CInt(year)
        Dim jan4 As New Date(year2, 1, 4)
        ' DayOfWeek counts Sunday as 0, so (DayOfWeek + 6) Mod 7 is the number of days since
        ' Monday. If 4 January is a Thursday, (4 + 6) Mod 7 = 3 and the result is 1 January.
        Dim firstMonday As Date = jan4.AddDays(-(jan4.DayOfWeek + 6) Mod 7)
        Dim targetMonday As Date = firstMonday.AddDays((CDbl(weekNumber) - 1) * 7)

        For i As Integer = 0 To 4
            result.Add(targetMonday.AddDays(i))
        Next

        Return result
    End Function

    Private Sub F_TerminPlan2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ucnMonth.Focus()
    End Sub

    Private Sub F_TerminPlan2_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the layout of both grids when the form closes.
        C_Position.SaveFormDX(Me, {GridControl1, gcAuftrag})
    End Sub

#Region "Reihenfolge"
    Private Sub gvAuftrag_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gvAuftrag.RowStyle
        ' Negative row handles are skipped; only data rows have a RowColor cell.
        If e.RowHandle >= 0 Then
            Dim rowColor As Color = CType(CType(sender, GridView).GetRowCellValue(e.RowHandle, "RowColor"), Color)
            e.Appearance.BackColor = rowColor
        End If
    End Sub
    ''' <summary>
    ''' Focuses the clicked row so that MouseMove can build the drag item from the focused row.
    ''' </summary>
    Private Sub gcAuftrag_MouseDown(sender As Object, e As MouseEventArgs) Handles gvAuftrag.MouseDown
        If bbiSpeichern.Enabled Then
            Dim gv As GridView = CType(sender, GridView)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = gv.CalcHitInfo(e.Location)
            If info.InRow OrElse info.InRowCell Then
                Dim currentRow As Integer = info.RowHandle
                If currentRow >= 0 Then
                    gv.FocusedRowHandle = currentRow
                    gv.Focus()
                    dragStart = True
                End If
            End If
        End If
    End Sub
    Private Sub gcAuftrag_DragEnter(sender As Object, e As DragEventArgs) Handles gcAuftrag.DragEnter
        If e.Data.GetDataPresent(GetType(MyList)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub gcAuftrag_MouseMove(sender As Object, e As MouseEventArgs) Handles gcAuftrag.MouseMove
        If dragStart Then
            ' The flag is cleared on the first move, so each mouse press starts at most one drag.
            dragStart = False
            If e.Button = MouseButtons.Left Then
                Dim rowColor As Color = CType(gvAuftrag.GetFocusedRowCellValue("RowColor"), Color)
                ' An empty TagParent marks the item as coming from this grid. The drop handler
                ' then leaves it alone.
                Dim itm As New MyList(CStr(gvAuftrag.GetFocusedRowCellValue("NUMMER")), CInt(gvAuftrag.GetFocusedRowCellValue("ID")), rowColor.Name) With {.TagParent = ""}
                gcAuftrag.DoDragDrop(itm, DragDropEffects.Move)
            End If
        End If
    End Sub
    Private Sub gcAuftrag_DragDrop(sender As Object, e As DragEventArgs) Handles gcAuftrag.DragDrop
        Dim ddEntry As MyList = CType(e.Data.GetData(GetType(MyList)), MyList)
        ' TagParent holds "ID_ADR,ListBoxName". Every control in Panel1 must be a ucWeekPlan, or
        ' the cast throws.
        If ddEntry.TagParent <> "" Then
            Dim parts() As String = Split(ddEntry.TagParent, ",")
            For i As Integer = 0 To Panel1.Controls.Count - 1
                Dim q As ucWeekPlan = CType(Panel1.Controls(i), ucWeekPlan)
                If q.ID_ADR = CDbl(parts(0)) Then
                    Dim ListBox1 As New DevExpress.XtraEditors.ListBoxControl
                    Select Case parts(1)
                        Case q.ListBoxControl1.Name
                            ListBox1 = q.ListBoxControl1
                        ' List box names 2 to 5 are read from the first week plan, on the premise
                        ' that every instance uses the same names.
                        Case CType(Panel1.Controls(0), ucWeekPlan).ListBoxControl2.Name
                            ListBox1 = q.ListBoxControl2
                        Case CType(Panel1.Controls(0), ucWeekPlan).ListBoxControl3.Name
                            ListBox1 = q.ListBoxControl3
                        Case CType(Panel1.Controls(0), ucWeekPlan).ListBoxControl4.Name
                            ListBox1 = q.ListBoxControl4
                        Case CType(Panel1.Controls(0), ucWeekPlan).ListBoxControl5.Name
                            ListBox1 = q.ListBoxControl5
                    End Select
                    ListBox1.Items.Remove(ddEntry)
                    ' Sizes the list box to its remaining items: 28 pixels for one item or none,
                    ' otherwise 8 plus 18 per item. Three items give 62 pixels.
                    ListBox1.Height = CInt(IIf(ListBox1.ItemCount <= 1, 28, 8 + 18 * ListBox1.ItemCount))
                    q.SetRowHeight()
                    refreshRows()
                End If
            Next
        End If
    End Sub
#End Region

End Class
