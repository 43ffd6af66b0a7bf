' Displays the rows that GenWarenDt returns for one header row of ANGEBOT_KOPF, VERTRAG_KOPF,
' RECH_KOPF or AUFTRAG_KOPF_WAREN in gvMain, driven by a per-header setting in CONFIG_WAREN of the
' form "column ids|grouping flag|group count". Run must be called first: it fixes the table,
' header ID and NodeTag that the other methods switch on, loads the setting into gvMain.Tag,
' bolGrouping and NumberOfGroups, and builds the grid. RefreshGrid turns that state into a
' DataTable, drops unused Rabat columns, writes the net total back to the header and lays out the
' columns. The column popup menu, OnSpaltenShow and ModelSet change the shared state, persist it
' with SaveConfig and then call RefreshGrid, while ModelGet reads the current layout back out in
' the same string form.
Option Explicit On

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid

Imports DevExpress.XtraGrid.Views.Printing

Imports System.Collections
Imports System.Runtime.InteropServices
Imports DevExpress.XtraGrid.Menu

Partial Public Class ucArtikel_edit
    ''' <summary>
    ''' How many leading visible columns get subtotals; 0 means none. It is the third part of
    ''' CONFIG_WAREN and is set from the popup menu to a column's 1-based position.
    ''' </summary>
    Private NumberOfGroups As Integer = 0
    Private strTable As String = ""
    Private IdKopf As Integer = 0
    Private bolReadOnly As Boolean = False
    Private cbMain As CalbeTra.ModuleConfig = New CalbeTra.ModuleConfig
    ''' <summary>
    ''' Column IDs appended after the chosen columns on every refresh; SaveConfig stores only
    ''' gvMain.Tag, so these never enter CONFIG_WAREN.
    ''' </summary>
    Private ReadOnly AddFields As String = "107;112;106;126;125;114"
    ''' <summary>
    ''' Set by RefreshGrid when no row has a non-zero third-last value; the caption loop and
    ''' ModelGet read it to know whether two columns were dropped.
    ''' </summary>
    Private RemoveRabatCols As Boolean = False
    Private bolGrouping As Boolean = False
    ''' <summary>
    ''' Module key chosen in Run from strTable and passed to FillModuleColumns, TypGen, GenWarenDt
    ''' and the column picker.
    ''' </summary>
    Private NodeTag As String


    ''' <summary>
    ''' Must run before any menu or model call, because SaveConfig, RefreshGrid and OnSpaltenShow
    ''' all switch on strTable and use the IdKopf and NodeTag set here.
    ''' </summary>
    Public Sub Run(ByVal pTable As String, ByVal pIdKopf As Integer, ByVal pReadOnly As Boolean)
        strTable = pTable
        IdKopf = pIdKopf
        bolReadOnly = pReadOnly
        Select Case strTable
            Case "ANGEBOT_KOPF"
                NodeTag = "ANGEBOTFADOC"
            Case "VERTRAG_KOPF"
                NodeTag = "VERTRAGFADOC"
            Case "RECH_KOPF"
                NodeTag = "RECHFADOC"
            Case "AUFTRAG_KOPF_WAREN"
                NodeTag = "AUFTRAGE"
        End Select
        ' cbMain supplies the captions RefreshGrid looks up by column ID and is handed to the
        ' column picker.
        cbMain = MidetorNGgen.C_Gen.FillModuleColumns(NodeTag, "")

        Dim strSQL As String = ""
        Select Case strTable
            Case "ANGEBOT_KOPF"
                strSQL = "SELECT CONFIG_WAREN FROM ANGEBOT_KOPF WHERE ID  = " & IdKopf
            Case "VERTRAG_KOPF"
                strSQL = "SELECT CONFIG_WAREN FROM VERTRAG_KOPF WHERE ID  = " & IdKopf
            Case "RECH_KOPF"
                strSQL = "SELECT CONFIG_WAREN FROM RECH_KOPF WHERE ID  = " & IdKopf
            Case "AUFTRAG_KOPF_WAREN"
                strSQL = "SELECT CONFIG_WAREN FROM AUFTRAG_KOPF_WAREN WHERE ID = " & IdKopf
        End Select

        With DorlaVex.C_Data.Table(strSQL)
            ' With no header row or a NULL setting, the grid falls back to columns 105 and 103, no
            ' grouping and no subtotals.
            If .Rows.Count = 0 OrElse IsDBNull(.Rows(0)(0)) Then
                gvMain.Tag = "105;103"
                bolGrouping = False
                NumberOfGroups = 0
            Else
                Dim SplitValues() As String = Split(.Rows(0)(0), "|")
                ' ReDim Preserve pads the split result to exactly three entries, so a value with
                ' no pipes such as "105;103" still yields empty grouping and count parts instead
                ' of an index error.
                ReDim Preserve SplitValues(2)
                If SplitValues(0) Is Nothing Then SplitValues(0) = ""
                If SplitValues(1) Is Nothing Then SplitValues(1) = ""
                If SplitValues(2) Is Nothing Then SplitValues(2) = ""

                gvMain.Tag = SplitValues(0)
                ' Only the exact text "1" switches grouping on.
                bolGrouping = CBool(SplitValues(1).ToString = "1")
                ' The "0" prefix turns an empty part into 0 and leaves digits unchanged, e.g. "3"
                ' becomes "03", which is 3.
                NumberOfGroups = CInt("0" & SplitValues(2).ToString())
            End If
        End With

        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Replaces the column header menu with this control's own items and blanks the footer summary
    ''' menu.
    ''' </summary>
    Private Sub gvMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        Select Case e.MenuType
            Case GridMenuType.Column
                ' Add your custom items here...
                Dim MyMenu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)
                Dim MoveFirst As Integer
                ' Every built-in item ends up hidden whatever its tag; the loop only records where
                ' the item tagged with string ID 39 sits so its caption and image can be reused.
                ' If none has that tag, MoveFirst stays 0.
                For i As Integer = 0 To MyMenu.Items.Count - 1
                    Select Case MyMenu.Items.Item(i).Tag
                        Case CType(36, DevExpress.XtraGrid.Localization.GridStringId)
                            MyMenu.Items(i).Visible = (False)
                        Case CType(39, DevExpress.XtraGrid.Localization.GridStringId)
                            MyMenu.Items(i).Visible = (False)
                            MoveFirst = i
                        Case Else
                            MyMenu.Items(i).Visible = (False)
                    End Select

                Next

                ' In read-only mode or outside a column header nothing is added, so the menu shows
                ' no items.
                If Not bolReadOnly And Not IsNothing(MyMenu.Column) Then
                    ' The arguments read the hidden item before Insert pushes it down one place,
                    ' so the new entry takes its caption, image and position but opens
                    ' OnSpaltenShow.
                    e.Menu.Items.Insert(MoveFirst, New DevExpress.Utils.Menu.DXMenuItem(MyMenu.Items(MoveFirst).Caption, Sub() OnSpaltenShow(), MyMenu.Items.Item(MoveFirst).Image))
                    ' Checked when the column lies inside the subtotal range: VisibleIndex 1 gives
                    ' position 2, checked once NumberOfGroups is 2 or more. That position is kept
                    ' in Tag for OnCanMovedItemClick.
                    Dim mnuCanMovedItem As DevExpress.Utils.Menu.DXMenuCheckItem = New DevExpress.Utils.Menu.DXMenuCheckItem("Subtotal on " & MyMenu.Column.Caption, (MyMenu.Column.VisibleIndex + 1 <= NumberOfGroups), Nothing, New EventHandler(AddressOf OnCanMovedItemClick))
                    mnuCanMovedItem.Tag = MyMenu.Column.VisibleIndex + 1
                    MyMenu.Items.Add(mnuCanMovedItem)

                    Dim mnuCanGrouping As DevExpress.Utils.Menu.DXMenuCheckItem = New DevExpress.Utils.Menu.DXMenuCheckItem("Grouping", bolGrouping, Nothing, New EventHandler(AddressOf OnCanGrouping))
                    MyMenu.Items.Add(mnuCanGrouping)

                End If

            Case GridMenuType.Summary
                Dim MyMenu As GridViewFooterMenu = CType(e.Menu, GridViewFooterMenu)
                For i As Integer = 0 To MyMenu.Items.Count - 1
                    MyMenu.Items(i).Visible = (False)

                Next

        End Select
    End Sub

    ''' <summary>
    ''' A checked item sets the subtotal depth to its column's 1-based position; an unchecked one
    ''' resets it to 0, removing all subtotals rather than only those from that column on.
    ''' </summary>
    Public Sub OnCanMovedItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim itm As DevExpress.Utils.Menu.DXMenuCheckItem = CType(sender, DevExpress.Utils.Menu.DXMenuCheckItem)


        If itm.Checked Then
            NumberOfGroups = CInt(itm.Tag)
        Else
            NumberOfGroups = 0
        End If

        ' Saving before rebuilding keeps the stored CONFIG_WAREN equal to the layout RefreshGrid
        ' is about to build.
        SaveConfig()
        RefreshGrid()

    End Sub

    Public Sub OnCanGrouping(ByVal sender As Object, ByVal e As EventArgs)
        Dim itm As DevExpress.Utils.Menu.DXMenuCheckItem = CType(sender, DevExpress.Utils.Menu.DXMenuCheckItem)

        ' The grouping flag follows the item's checked state and becomes the second part of
        ' CONFIG_WAREN.
        bolGrouping = itm.Checked
        SaveConfig()
        RefreshGrid()

    End Sub

    ''' <summary>
    ''' Writes gvMain.Tag, the grouping flag as 1 or 0 and NumberOfGroups as one string, e.g.
    ''' "105;103|1|2". Single quotes in the tag are doubled for the SQL literal; any other strTable
    ''' writes nothing.
    ''' </summary>
    Private Sub SaveConfig()
        Select Case strTable
            Case "ANGEBOT_KOPF"
                DorlaVex.C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET CONFIG_WAREN = '" & Replace(CStr(gvMain.Tag), "'", "''") & "|" & IIf(bolGrouping, 1, 0) & "|" & NumberOfGroups & "'  WHERE ID  = " & IdKopf)
            Case "VERTRAG_KOPF"
                DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET CONFIG_WAREN = '" & Replace(CStr(gvMain.Tag), "'", "''") & "|" & IIf(bolGrouping, 1, 0) & "|" & NumberOfGroups & "'  WHERE ID  = " & IdKopf)
            Case "RECH_KOPF"
                DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET CONFIG_WAREN = '" & Replace(CStr(gvMain.Tag), "'", "''") & "|" & IIf(bolGrouping, 1, 0) & "|" & NumberOfGroups & "'  WHERE ID  = " & IdKopf)
            Case "AUFTRAG_KOPF_WAREN"
                DorlaVex.C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET CONFIG_WAREN = '" & Replace(CStr(gvMain.Tag), "'", "''") & "|" & IIf(bolGrouping, 1, 0) & "|" & NumberOfGroups & "' WHERE ID = " & IdKopf)
        End Select


    End Sub

    ''' <summary>
    ''' Rows whose last column is non-zero are drawn bold italic; RefreshGrid blanks the fifth-last
    ''' column of the same rows. Negative row handles are skipped, and the index counts the hidden
    ''' last column too.
    ''' </summary>
    Private Sub gvMain_RowStyle(ByVal sender As Object, ByVal e As RowStyleEventArgs) Handles gvMain.RowStyle
        Dim View As GridView = CType(sender, GridView)
        If e.RowHandle >= 0 Then
            If CDbl(sender.GetRow(e.RowHandle)(gvMain.Columns.Count - 1).ToString) <> 0 Then
                e.Appearance.FontStyleDelta = FontStyle.Bold Or FontStyle.Italic
            End If
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the current state in a fixed order: column ID list, data query, Rabat
    ''' pruning, net total write-back, column layout.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim arNewCols As New ArrayList

        ' The list is gvMain.Tag followed by AddFields, joined with ";" only when the tag is
        ' non-empty, so "105;103" becomes "105;103;107;112;106;126;125;114". IDs for which
        ' GetColumn returns nothing are dropped.
        For i As Integer = 0 To UBound(Split(gvMain.Tag & IIf(AddFields = "", "", IIf(gvMain.Tag = "", "", ";") & AddFields), ";"))
            If MidetorNGgen.C_Gen.GetColumn(MidetorNGgen.C_Gen.TypGen(NodeTag), CInt(Split(gvMain.Tag & IIf(AddFields = "", "", IIf(gvMain.Tag = "", "", ";") & AddFields), ";")(i)), False, False, "") <> "" Then
                arNewCols.Add(Split(gvMain.Tag & IIf(AddFields = "", "", IIf(gvMain.Tag = "", "", ";") & AddFields), ";")(i))
            End If

        Next

        Dim MyDt As New DataTable

        Select Case strTable
            Case "ANGEBOT_KOPF"
                ' Only ANGEBOT_KOPF uses C_Angebot; the others use C_Rech with a filter on their
                ' own item table, AUFTRAG rows being matched through the header's ID_AUFTRAG_KOPF
                ' and TYP.
                MyDt = C_Angebot.GenWarenDt(NodeTag, MidetorNGgen.C_Gen.GetFrom(MidetorNGgen.C_Gen.TypGen(NodeTag), 100, ""), "ANGEBOT_WAREN.ID_ANGEBOT_KOPF = " & IdKopf, arNewCols, bolGrouping, NumberOfGroups)
            Case "VERTRAG_KOPF"
                MyDt = C_Rech.GenWarenDt(NodeTag, MidetorNGgen.C_Gen.GetFrom(MidetorNGgen.C_Gen.TypGen(NodeTag), 100, ""), "VERTRAG_WAREN.ID_VERTRAG_KOPF = " & IdKopf, arNewCols, bolGrouping, NumberOfGroups)
            Case "RECH_KOPF"
                MyDt = C_Rech.GenWarenDt(NodeTag, MidetorNGgen.C_Gen.GetFrom(MidetorNGgen.C_Gen.TypGen(NodeTag), 100, ""), "RECH_WAREN.ID_RECH_KOPF = " & IdKopf, arNewCols, bolGrouping, NumberOfGroups)
            Case "AUFTRAG_KOPF_WAREN"
                MyDt = C_Rech.GenWarenDt(NodeTag, MidetorNGgen.C_Gen.GetFrom(MidetorNGgen.C_Gen.TypGen(NodeTag), 100, ""), "AUFTRAG_WAREN.ID IN (SELECT AUFTRAG_WAREN.ID FROM AUFTRAG_KOPF_WAREN INNER JOIN AUFTRAG_WAREN ON AUFTRAG_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF AND AUFTRAG_KOPF_WAREN.TYP = AUFTRAG_WAREN.TYP WHERE AUFTRAG_KOPF_WAREN.ID = " & IdKopf & ")", arNewCols, bolGrouping, NumberOfGroups)
        End Select


        'check if additionale Rabatcol not used
        RemoveRabatCols = True

        ' The trailing columns have fixed roles here: the last is the flag RowStyle also reads,
        ' the third-last is the Rabat value tested, and the fifth-last is blanked on flagged rows.
        With MyDt
            For X As Integer = 0 To .Rows.Count - 1
                If .Rows(X)(.Columns.Count - 1) <> 0 Then .Rows(X)(.Columns.Count - 5) = System.DBNull.Value
                ' Empty or zero counts as unused; a single non-zero row anywhere keeps both Rabat
                ' columns.
                If .Rows(X)(.Columns.Count - 3).ToString <> "" Then
                    If .Rows(X)(.Columns.Count - 3) <> 0 Then
                        RemoveRabatCols = False
                    End If

                End If
            Next
        End With

        If RemoveRabatCols Then
            ' Each Remove shifts the end, so with N columns index N-3 goes and then the original
            ' N-4, keeping the last two. The arNewCols removals take M-2 and then the original
            ' M-3, matching those IDs when the table has one column more than arNewCols, since
            ' column i is paired with arNewCols(i) below.
            MyDt.Columns.Remove(MyDt.Columns(MyDt.Columns.Count - 3))
            MyDt.Columns.Remove(MyDt.Columns(MyDt.Columns.Count - 3))
            arNewCols.RemoveAt(arNewCols.Count - 2)
            arNewCols.RemoveAt(arNewCols.Count - 2)
        End If

        Dim strNetto As String = ""
        ' The net total is the last row's second-last column formatted to two decimals; an empty
        ' table leaves it empty, which becomes NULL below.
        If MyDt.Rows.Count() <> 0 Then strNetto = CStr(CalbeTra.c_format.to_string(MyDt.Rows(MyDt.Rows.Count() - 1)(MyDt.Columns.Count - 2), "0.00"))

        Select Case strTable
            Case "ANGEBOT_KOPF"
                ' The comma is swapped for a dot so "1234,50" is a valid SQL number. NETTOPREIS is
                ' then NETTOPREIS_WAREN plus NETTOPREIS_HOLZ, NULL only when both are NULL.
                DorlaVex.C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET NETTOPREIS_WAREN = " & IIf(strNetto = "", "NULL", strNetto.Replace(",", ".")) & " WHERE ID  = " & IdKopf)
                DorlaVex.C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET NETTOPREIS = CASE WHEN NETTOPREIS_WAREN IS NULL AND NETTOPREIS_HOLZ IS NULL THEN NULL ELSE ISNULL(NETTOPREIS_WAREN,0)+ISNULL(NETTOPREIS_HOLZ,0) END WHERE ID  = " & IdKopf)
            Case "RECH_KOPF"
                DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET NETTOPREIS_WAREN = " & IIf(strNetto = "", "NULL", strNetto.Replace(",", ".")) & " WHERE ID  = " & IdKopf)
                DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET NETTOPREIS = CASE WHEN NETTOPREIS_WAREN IS NULL AND NETTOPREIS_HOLZ IS NULL THEN NULL ELSE ISNULL(NETTOPREIS_WAREN,0)+ISNULL(NETTOPREIS_HOLZ,0) END WHERE ID  = " & IdKopf)
            Case "AUFTRAG_KOPF_WAREN"
                DorlaVex.C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET NETTOPREIS = " & IIf(strNetto = "", "NULL", strNetto.Replace(",", ".")) & " WHERE ID = " & IdKopf)
        End Select

        ' Columns are cleared before binding so the grid builds fresh ones from MyDt, which the
        ' loop then addresses by position.
        gvMain.Columns.Clear()
        gcMain.DataSource = MyDt
        gvMain.OptionsView.ShowColumnHeaders = True
        With gvMain
            For i As Integer = 0 To arNewCols.Count - 1
                ' The tag carries the ID after the underscore, e.g. "col0_105"; ModelGet reads it
                ' back from there.
                .Columns(i).Tag = "col" & i & "_" & arNewCols(i)
                .Columns(i).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

                Dim CapSet As String = ""
                ' While the Rabat columns are kept, the last listed column gets localized caption
                ' 1822; otherwise the caption comes from the cbMain entry with the same ColumnID,
                ' or stays empty if none matches.
                If Not RemoveRabatCols AndAlso i = arNewCols.Count - 1 Then
                    CapSet = MidetorLocCore.C_Loc.LoadColString(0, "1822", "")("1822")
                Else
                    For YY As Integer = 0 To cbMain.Columns.Count - 1
                        If arNewCols(i).ToString = cbMain.Columns(YY).ColumnID.ToString Then
                            CapSet = cbMain.Columns(YY).Caption
                            Exit For
                        End If
                    Next
                End If
                .Columns(i).Caption = CapSet

                Dim strFormat As String = ""
                ' GetColumn is called here for the format it fills into strFormat; its return
                ' value is ignored.
                MidetorNGgen.C_Gen.GetColumn(MidetorNGgen.C_Gen.TypGen(NodeTag), CInt(arNewCols(i)), False, False, strFormat)
                JalviVia.C_GridDX.gvColumnFormat(.Columns(i), strFormat)
                .Columns(i).OptionsColumn.AllowMove = (False)
                .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                .Columns(i).OptionsFilter.AllowFilter = (False)

            Next

            ' The last column is the row flag used by RowStyle and the Rabat step; it stays bound
            ' but hidden and gets no tag.
            .Columns(.Columns.Count - 1).OptionsColumn.AllowMove = (False)
            .Columns(.Columns.Count - 1).Visible = (False)

        End With
        ' Headers are shown only when there is data.
        gvMain.OptionsView.ShowColumnHeaders = MyDt.Rows.Count <> 0
        gvMain.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Returns True only when the picker is confirmed; then the choice becomes gvMain.Tag, is
    ''' saved, and the grid is rebuilt.
    ''' </summary>
    Public Function OnSpaltenShow() As Boolean
        OnSpaltenShow = False
        Dim strSQL As String = ""
        Select Case strTable
            Case "ANGEBOT_KOPF"
                strSQL = "SELECT CONFIG_WAREN FROM ANGEBOT_KOPF WHERE ID  = " & IdKopf
            Case "VERTRAG_KOPF"
                strSQL = "SELECT CONFIG_WAREN FROM VERTRAG_KOPF WHERE ID  = " & IdKopf
            Case "RECH_KOPF"
                strSQL = "SELECT CONFIG_WAREN FROM RECH_KOPF WHERE ID  = " & IdKopf
            Case "AUFTRAG_KOPF_WAREN"
                strSQL = "SELECT CONFIG_WAREN FROM AUFTRAG_KOPF_WAREN WHERE ID = " & IdKopf
            Case Else
                Exit Function
        End Select

        Dim arShowCols() As String
        ' The starting selection comes from the stored CONFIG_WAREN, not gvMain.Tag, with the same
        ' 105;103 fallback as Run; the grouping and count parts are ignored.
        With DorlaVex.C_Data.Table(strSQL)
            If .Rows.Count = 0 OrElse IsDBNull(.Rows(0)(0)) Then
                arShowCols = Split("105;103", ";")
            Else
                Dim SplitValues() As String = Split(.Rows(0)(0), "|")
                ReDim Preserve SplitValues(2)
                If SplitValues(0) Is Nothing Then SplitValues(0) = ""
                If SplitValues(1) Is Nothing Then SplitValues(1) = ""
                If SplitValues(2) Is Nothing Then SplitValues(2) = ""
                arShowCols = Split(SplitValues(0), ";")
            End If
        End With


        Dim ArSet As New ArrayList
        For i As Integer = 0 To UBound(arShowCols)
            ' Empty segments, as from an empty stored list, are skipped before conversion.
            If arShowCols(i) <> "" Then
                ArSet.Add(Convert.ToInt32(arShowCols(i)))
            End If
        Next


        Dim F_S As New CalneRio.F_ColumnSelect

        ' ArSet is read again afterwards, so the selection comes back through this same list.
        OnSpaltenShow = F_S.Run(NodeTag, ArSet, cbMain)

        F_S.Dispose()
        If OnSpaltenShow Then

            gvMain.Tag = ""
            ' The tag keeps ArSet's order, e.g. 105, 110, 103 gives "105;110;103".
            For i As Integer = 0 To ArSet.Count - 1
                gvMain.Tag = gvMain.Tag & IIf(gvMain.Tag = "", "", ";") & ArSet(i)
            Next

            SaveConfig()

            Me.gvMain.Columns.Clear()
            RefreshGrid()
        End If

    End Function

    ''' <summary>
    ''' ColRem is 7 with the Rabat columns and 5 without, so for 10 or 8 grid columns i runs 0 to 2
    ''' either way and the same leading IDs are listed.
    ''' </summary>
    Public Function ModelGet() As String
        ModelGet = ""
        Dim ColRem As Integer
        If RemoveRabatCols Then
            ColRem = 5
        Else
            ColRem = 7
        End If

        For i As Integer = 0 To gvMain.Columns.Count - 1 - ColRem
            ' Each ID is the text after the first "_" in the tag RefreshGrid set.
            ModelGet = ModelGet & IIf(ModelGet = "", "", ";") & Convert.ToInt32(Mid(CStr(gvMain.Columns(i).Tag), InStr(CStr(gvMain.Columns(i).Tag), "_") + 1))
        Next

        ModelGet = ModelGet & "|" & IIf(bolGrouping, 1, 0) & "|" & NumberOfGroups

    End Function

    ''' <summary>
    ''' Applies a ModelGet-style string as the current state, saves it to the header and rebuilds
    ''' the grid.
    ''' </summary>
    Public Sub ModelSet(ByVal Model As String)
        Dim SplitValues() As String = Split(Model, "|")
        ReDim Preserve SplitValues(2)
        gvMain.Tag = SplitValues(0)
        ' After padding, a missing grouping part becomes False and a missing count 0; a part of
        ' "1" gives True.
        bolGrouping = CBool(IIf(SplitValues(1) Is Nothing, False, SplitValues(1)))
        NumberOfGroups = CInt(IIf(SplitValues(2) Is Nothing, 0, SplitValues(2)))

        SaveConfig()

        gvMain.Columns.Clear()
        RefreshGrid()

    End Sub

End Class
