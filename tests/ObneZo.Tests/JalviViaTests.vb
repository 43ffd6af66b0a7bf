' Tests for the JalviVia grid helpers on DevExpress controls that are never shown. The layout
' manager saves forms and user controls to XML in a temporary folder and loads them back. The
' other tests cover storing and restoring column settings, locking the column menu, number, date
' and lookup formatting, locking group box editors, JSON export and file conversion. Most tests
' build their grid from NewGrid's three-column table, change the state, save or store it, change
' it again and check that loading restores it. Each test that writes files creates its own
' uniquely named folder and deletes it at the end.
Imports System.IO
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia
Imports Xunit

Public Class JalviViaTests

    ''' <summary>
    ''' Builds a grid with two rows, Eiche 12.5 and Buche 7. Tests look up its columns by field
    ''' name, and the row order matters for the display-text checks.
    ''' </summary>
    Private Shared Function NewGrid() As GridControl
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("NAME", GetType(String))
        dt.Columns.Add("MENGE", GetType(Decimal))
        dt.Rows.Add(1, "Eiche", 12.5D)
        dt.Rows.Add(2, "Buche", 7D)
        Dim gc As New GridControl With {.Name = "gcTest"}
        gc.DataSource = dt
        Return gc
    End Function

    <Fact>
    Public Sub UserControlLayout_SavedAndRestored()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "jalvivia_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Using uc As New DevExpress.XtraEditors.XtraUserControl With {.Name = "ucTest"}
            Dim gc = NewGrid()
            uc.Controls.Add(gc)
            Dim gv = CType(gc.MainView, GridView)
            gv.Columns("MENGE").VisibleIndex = 0
            gv.Columns("NAME").Width = 140
            ' The layout is saved under the name ucTest and then changed. Only a working load can
            ' bring the saved values back.
            Call New C_LayoutmanagerXML(dir).SaveUctDX(uc, "ucTest", {gc})

            gv.Columns("ID").VisibleIndex = 0
            gv.Columns("NAME").Width = 60
            Assert.True(New C_LayoutmanagerXML(dir).LoadUctDX(uc, "ucTest", {gc}))

            Assert.Equal(140, gv.Columns("NAME").Width)
            Assert.Equal(0, gv.Columns("MENGE").VisibleIndex)
            ' Moving MENGE to index 0 shifts the other two columns right, so the restored visible
            ' order is MENGE, ID, NAME.
            Assert.Equal(New String() {"MENGE", "ID", "NAME"}, gv.VisibleColumns.Select(Function(c) c.FieldName).ToArray())
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub UserControlLayout_WithStandardGrid_RestoresItAndTheGridAfterIt()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "jalvivia_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Using uc As New DevExpress.XtraEditors.XtraUserControl With {.Name = "ucDgv"}
            ' A standard DataGridView is added before the DevExpress grid. The test expects both
            ' to be restored, so restoring the first must not stop the grid after it.
            Dim dgv As New DataGridView With {.Name = "dgvTest"}
            dgv.Columns.Add("ART", "Art")
            dgv.Columns.Add("MENGE", "Menge")
            uc.Controls.Add(dgv)
            Dim gc = NewGrid()
            uc.Controls.Add(gc)
            Dim gv = CType(gc.MainView, GridView)
            dgv.Columns(1).Width = 150
            gv.Columns("NAME").Width = 140
            Call New C_LayoutmanagerXML(dir).SaveUctDX(uc, "ucDgv", {gc})

            dgv.Columns(1).Width = 60
            gv.Columns("NAME").Width = 60
            Assert.True(New C_LayoutmanagerXML(dir).LoadUctDX(uc, "ucDgv", {gc}))

            Assert.Equal(150, dgv.Columns(1).Width)
            Assert.Equal(140, gv.Columns("NAME").Width)
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub FormLayout_WithComparisonFilter_KeepsFilterAndSorting()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "jalvivia_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Using f As New DevExpress.XtraEditors.XtraForm With {.Name = "fFilter"}
            Dim gc = NewGrid()
            f.Controls.Add(gc)
            Dim gv = CType(gc.MainView, GridView)
            gv.Columns("NAME").SortOrder = ColumnSortOrder.Descending
            ' The filter, the descending sort and the hidden ID column must all come back after
            ' the sort and filter are cleared.
            gv.Columns("MENGE").FilterInfo = New ColumnFilterInfo("[MENGE] > 10")
            gv.Columns("ID").Visible = False
            Call New C_LayoutmanagerXML(dir).SaveFormDX(f, {gc})

            gv.ClearSorting()
            gv.ClearColumnsFilter()
            Call New C_LayoutmanagerXML(dir).LoadFormDX(f, {gc})

            Assert.Equal(ColumnSortOrder.Descending, gv.Columns("NAME").SortOrder)
            Assert.Equal("[MENGE] > 10", gv.ActiveFilterString)
            Assert.False(gv.Columns("ID").Visible)
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub LoadUct_WithoutPositionFile_ReturnsFalse()
        Using uc As New DevExpress.XtraEditors.XtraUserControl With {.Name = "ucNone"}
            Dim dir As String = Path.Combine(Path.GetTempPath(), "jalvivia_" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(dir)
            ' Nothing was saved in the new folder, so loading is expected to report False.
            Assert.False(New C_LayoutmanagerXML(dir).LoadUctDX(uc, "ucNone"))
            Directory.Delete(dir, True)
        End Using
    End Sub

    <Fact>
    Public Sub GridSettings_RestoreColumnSettings_RenamesFilterToField()
        Using gc = NewGrid()
            Dim gv = CType(gc.MainView, GridView)
            gv.Columns("NAME").SortOrder = ColumnSortOrder.Descending
            gv.Columns("NAME").Width = 111
            ' The filter names a field OLDNAME that is not the column's own. Restoring is expected
            ' to rewrite it to [NAME].
            gv.Columns("NAME").FilterInfo = New ColumnFilterInfo("[OLDNAME] = 'Eiche'")
            gv.Columns("ID").Fixed = FixedStyle.Left
            Dim settings As New C_GridSettings(gv)
            ' The settings are stored first. The values set afterwards are what
            ' RestoreColumnSettings must undo.
            settings.StoreColumnSettings(False)

            gv.Columns("NAME").SortOrder = ColumnSortOrder.None
            gv.Columns("NAME").Width = 50
            gv.Columns("NAME").FilterInfo = ColumnFilterInfo.Empty
            gv.Columns("ID").Fixed = FixedStyle.Right
            settings.RestoreColumnSettings(False)

            Assert.Equal(ColumnSortOrder.Descending, gv.Columns("NAME").SortOrder)
            Assert.Equal(111, gv.Columns("NAME").Width)
            Assert.Equal("[NAME] = 'Eiche'", gv.Columns("NAME").FilterInfo.FilterString)
            Assert.Equal(FixedStyle.Left, gv.Columns("ID").Fixed)
        End Using
    End Sub

    <Fact>
    Public Sub GridViewMenu_SetValue_LocksAndGivesBackOwnSettings()
        Using gc = NewGrid()
            Dim gv = CType(gc.MainView, GridView)
            ' Filtering is already switched off before the menu object is created. After
            ' unlocking, it must stay off: unlocking gives back the view's earlier settings rather
            ' than switching everything on.
            gv.OptionsCustomization.AllowFilter = False
            Dim menu As New C_GridView_Menu(gv)
            menu.SetValue(False)
            Assert.False(gv.OptionsCustomization.AllowSort)
            Assert.False(gv.Columns("ID").OptionsFilter.AllowAutoFilter)
            menu.SetValue(True)
            Assert.True(gv.OptionsCustomization.AllowSort)
            Assert.False(gv.OptionsCustomization.AllowFilter)
        End Using
    End Sub

    ''' <summary>
    ''' The subclass exposes the protected OnMouseDown, so a right click at a point near the
    ''' top-left can be simulated without a window.
    ''' </summary>
    Private Class ClickableGrid
        Inherits GridControl
        Public Sub RightClickHeader()
            OnMouseDown(New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        End Sub
    End Class

    <Fact>
    Public Sub GridViewMenu_Locked_HidesColumnMenuItems()
        Using gc As New ClickableGrid
            ' Only the data of a throwaway grid is reused, so this grid builds its own view and
            ' columns.
            gc.DataSource = NewGrid().DataSource
            Dim gv = CType(gc.MainView, GridView)
            Dim menu As New C_GridView_Menu(gv)
            Dim shown As DevExpress.XtraGrid.Menu.GridViewMenu = Nothing
            ' Each menu that appears is captured, so the test can inspect its items after the
            ' click.
            AddHandler gv.PopupMenuShowing, Sub(s, e) shown = e.Menu
            menu.SetValue(False)
            gc.RightClickHeader()
            Assert.NotNull(shown)
            ' While locked, every item of the column menu must be hidden. After unlocking, the
            ' first item is visible again.
            Assert.All(shown.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem)(), Sub(i) Assert.False(i.Visible))
            menu.SetValue(True)
            gc.RightClickHeader()
            Assert.True(shown.Items(0).Visible)
        End Using
    End Sub

    <Fact>
    Public Sub FormatColNum_OnColumn_ShowsDecimalsOfTheMask()
        Using gc = NewGrid()
            Dim gv = CType(gc.MainView, GridView)
            Dim ri = C_GridDX.FormatColNum("#,##0.000")
            gv.Columns("MENGE").ColumnEdit = ri
            ' The mask gets a trailing semicolon, and its three decimal places become the display
            ' format n3.
            Assert.Equal("#,##0.000;", ri.Mask.EditMask)
            Assert.Equal("n3", ri.DisplayFormat.FormatString)
            Assert.Empty(ri.Buttons)
            Assert.Equal(12.5D.ToString("n3"), gv.GetRowCellDisplayText(0, gv.Columns("MENGE")))
            ' A leading minus is dropped from the mask, and 0f is expected to display with eight
            ' decimals.
            Assert.Equal("0.00", C_GridDX.FormatColNum("-0.00").Mask.EditMask)
            Assert.Equal("n8", C_GridDX.FormatColNum("0f").DisplayFormat.FormatString)
        End Using
    End Sub

    <Fact>
    Public Sub GvColumnFormat_NumericAndDateRules()
        Using gc = NewGrid()
            Dim gv = CType(gc.MainView, GridView)
            Dim col As GridColumn = gv.Columns("MENGE")
            ' A numeric mask with two decimals gives n2 and a right-aligned header. The mask 0 is
            ' kept as it is, and a day.month.year mask switches the column to the short date
            ' format d.
            C_GridDX.gvColumnFormat(col, "#,##0.00")
            Assert.Equal("n2", col.DisplayFormat.FormatString)
            Assert.Equal(DevExpress.Utils.HorzAlignment.Far, col.AppearanceHeader.TextOptions.HAlignment)
            Dim idCol As GridColumn = gv.Columns("ID")
            C_GridDX.gvColumnFormat(idCol, "0")
            Assert.Equal("0", idCol.DisplayFormat.FormatString)
            Dim nameCol As GridColumn = gv.Columns("NAME")
            C_GridDX.gvColumnFormat(nameCol, "DD.MM.YYYY")
            Assert.Equal(DevExpress.Utils.FormatType.DateTime, nameCol.DisplayFormat.FormatType)
            Assert.Equal("d", nameCol.DisplayFormat.FormatString)
        End Using
    End Sub

    <Fact>
    Public Sub LookUpColumn_ShowsDisplayOfTheValue()
        Dim dtLookup As New DataTable
        dtLookup.Columns.Add("ID_ART", GetType(Integer))
        dtLookup.Columns.Add("KURZ", GetType(String))
        dtLookup.Rows.Add(1, "Fi")
        dtLookup.Rows.Add(2, "Bu")
        Using gc = NewGrid()
            Dim gv = CType(gc.MainView, GridView)
            Dim ri = C_GridDX.FormatLookUpEdit(dtLookup)
            gv.Columns("ID").ColumnEdit = ri
            ' Row 1 holds ID 2, which the lookup table maps to Bu.
            Assert.Equal("Bu", gv.GetRowCellDisplayText(1, gv.Columns("ID")))
            Assert.Equal("KURZ", ri.DisplayMember)
            ' The key column is hidden, and the KURZ field name is shown with the caption Kurz.
            Assert.False(ri.Columns(0).Visible)
            Assert.Equal("Kurz", ri.Columns(1).Caption)
        End Using
    End Sub

    <Fact>
    Public Sub FillLookUpEdit_KeepsKnownValueAndClearsUnknown()
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("SATZART", GetType(String))
        dt.Columns.Add("LANG", GetType(String))
        dt.Rows.Add(5, "A", "Art A")
        dt.Rows.Add(6, "B", "Art B")
        Using lue As New DevExpress.XtraEditors.LookUpEdit
            ' The value is the string 6 while the IDs are integers. It is still expected to be
            ' kept, because 6 is in the table.
            lue.EditValue = "6"
            C_Fill.LookUpEdit(lue, dt, "LANG")
            Assert.Equal("6", lue.EditValue)
            Assert.Equal("LANG", lue.Properties.DisplayMember)
            Assert.Equal(3, lue.Properties.Columns.Count)
            Assert.False(lue.Properties.Columns(0).Visible)
            ' 9 is not in the table, so the value is cleared. With no display field given, the
            ' second column, SATZART, becomes the display member.
            lue.EditValue = 9
            C_Fill.LookUpEdit(lue, dt)
            Assert.Null(lue.EditValue)
            Assert.Equal("SATZART", lue.Properties.DisplayMember)
        End Using
    End Sub

    <Fact>
    Public Sub EnabledGroupBoxDX_LocksEditorsAndClearsTime()
        Using gc As New DevExpress.XtraEditors.GroupControl
            Dim te As New DevExpress.XtraEditors.TimeEdit With {.Text = "12:30"}
            Dim ts As New DevExpress.XtraEditors.ToggleSwitch
            Dim memo As New DevExpress.XtraEditors.MemoEdit
            gc.Controls.AddRange({te, ts, memo})
            ' Locking makes each editor kind read-only in its own way: the time editor is also
            ' made unfocusable, the toggle through its properties, and the memo by disabling it.
            C_Layout.EnabledGroupBoxDX(False, gc)
            Assert.True(te.ReadOnly)
            Assert.False(te.Properties.AllowFocused)
            Assert.True(ts.Properties.ReadOnly)
            Assert.False(memo.Enabled)
            C_Layout.EnabledGroupBoxDX(True, gc)
            Assert.False(te.ReadOnly)
            Assert.True(memo.Enabled)
            ' Clearing is expected to empty the time editor's text as well.
            C_Layout.ClearGroupBoxControlsValue(gc)
            Assert.Equal("", te.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExportToJson_WritesVisibleColumnsOfTheRows()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "jalvivia_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Using gc = NewGrid()
            Dim gv = CType(gc.MainView, GridView)
            gv.Columns("ID").Visible = False
            gv.Columns("NAME").Caption = "Baumart"
            ' The file name is the folder plus holz.json. DATASET holds one object per row without
            ' the hidden ID column, and COLUMN maps each field name to its caption.
            Dim file As String = C_PrintXtra.ExportToJson(gv, dir, "holz")
            Assert.Equal(Path.Combine(dir, "holz.json"), file)
            Dim json = Newtonsoft.Json.Linq.JObject.Parse(IO.File.ReadAllText(file))
            Assert.Equal(2, json("DATASET").Count())
            Assert.Equal("Buche", CStr(json("DATASET")(1)("NAME")))
            Assert.Null(json("DATASET")(0)("ID"))
            Assert.Equal("Baumart", CStr(json("COLUMN")("NAME")))
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub ConvertFile_TextToRtfAndPdf_ChangesPathAndPdfGivesFirstPageImage()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "jalvivia_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim txt As String = Path.Combine(dir, "lieferschein.txt")
        File.WriteAllText(txt, "Eiche 12,5 fm")
        Dim target As String = txt
        ' The path is passed by reference and changed to the new extension, .rtf here and .pdf
        ' after toPDF.
        Assert.True(c_convertFile.ToDocumentFormat(target, DevExpress.XtraRichEdit.DocumentFormat.Rtf))
        Assert.Equal(Path.Combine(dir, "lieferschein.rtf"), target)
        Assert.StartsWith("{\rtf", File.ReadAllText(target))
        Assert.True(c_convertFile.toPDF(target))
        Assert.Equal(Path.Combine(dir, "lieferschein.pdf"), target)
        Assert.Contains("Eiche 12,5 fm", File.ReadAllText(target))
        ' A PDF input is expected to come back as a JPEG image, which starts with the bytes FF D8.
        Dim jpeg As Byte() = c_convertFile.ToImage(target, File.ReadAllBytes(target))
        Assert.Equal(New Byte() {&HFF, &HD8}, jpeg.Take(2).ToArray())
        Dim other As Byte() = {1, 2, 3}
        ' A name that is not a PDF returns the very same array instance unchanged.
        Assert.Same(other, c_convertFile.ToImage("bild.png", other))
        ' A file that does not exist gives False.
        Assert.False(c_convertFile.toPDF(Path.Combine(dir, "fehlt.docx")))
        Directory.Delete(dir, True)
    End Sub
End Class
