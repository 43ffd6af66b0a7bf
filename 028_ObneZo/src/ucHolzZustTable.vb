' Shows a DevExpress grid of rows for one header record and lets the user pick its columns, a
' grouping flag and a count of leading group columns. Run stores the header id, read-only flag and
' type, loads captions and column metadata, then calls RefreshGrid. RefreshGrid reads the stored
' "columns|grouping|count" setting, fills the grid and formats its columns. The column context
' menu offers the column dialog and two check items, and each of their handlers saves the setting
' through UpdateConfig before calling RefreshGrid, because RefreshGrid reloads the setting from
' the database. Only the type "RECH_HDS" reads or writes data; any other type gets an empty table
' and default columns.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio
Imports WfpNGgen

''' <summary>
''' Class ucHolzZustTable
''' </summary>
Public Class ucHolzZustTable
#Region "Private Properties"
    ''' <summary>
    ''' Header record id, used in the SELECT and UPDATE on RECH_KOPF and passed to the table
    ''' generator.
    ''' </summary>
    Private Id_Kopf As Integer
    ''' <summary>
    ''' When True, the column menu gets no column dialog or check items, while every standard item
    ''' is still hidden.
    ''' </summary>
    Private bolReadOnly As Boolean
    Private TypIZ As String
    ''' <summary>
    ''' Column metadata for the type, which supplies captions for COLID_ columns and is handed to
    ''' the column dialog; it is replaced in Run.
    ''' </summary>
    Private cbMain As New ModuleConfig
    ''' <summary>
    ''' Localized strings, of which only key "1460" is read, as the prefix of the group-column menu
    ''' item.
    ''' </summary>
    Private ColString As Collection = Nothing
#End Region

#Region "Private Property IsGrouping"
    ''' <summary>
    ''' Second field of the stored setting, where "1" means True; it is toggled by the Grouping menu
    ''' item.
    ''' </summary>
    Private IsGrouping As Boolean
#End Region

#Region "Private Property NumberOfGroups"
    ''' <summary>
    ''' Third field of the stored setting; columns whose 1-based visible position is at most this
    ''' count are marked in the menu, and 0 means none.
    ''' </summary>
    Private NumberOfGroups As Integer = 0
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Sets id and read-only, loads modules and columns, refreshes grid
    ''' </summary>
    ''' <param name="pIdKopf"></param>
    ''' <param name="pReadOnly"></param>
    ''' <param name="pTypIZ"></param>
    Public Sub Run(pIdKopf As Integer, pReadOnly As Boolean, pTypIZ As String)
        Me.Id_Kopf = pIdKopf
        Me.bolReadOnly = pReadOnly
        Me.TypIZ = pTypIZ

        ColString = C_Loc.LoadColString(0, "1460", "")
        cbMain = C_Gen.FillModuleColumns(pTypIZ, "")

        RefreshGrid()
    End Sub

    ''' <summary>
    ''' refreshes grid
    ''' </summary>
    Public Sub RefreshGrid()
        Dim strConfig As String = ""
        Dim strCaption() As String
        Dim dt As DataTable

        'neue Konfiguration
        Select Case Me.TypIZ
            Case "RECH_HDS"
                ' Requires a RECH_KOPF row for the id, since Rows(0) is read without a check.
                strConfig = C_Data.Table("SELECT CONFIG_HOLZ_CUST FROM RECH_KOPF WHERE ID = " & Me.Id_Kopf).Rows(0)(0).ToString()
        End Select

        'Config initialisieren
        Me.gvHolz.Tag = ""

        ' For example, the setting "12;15|1|2" gives Tag "12;15", IsGrouping True and
        ' NumberOfGroups 2.
        strCaption = Split(strConfig, "|")
        ' Pads the array to three entries, and missing ones are Nothing, so a field absent from
        ' the setting leaves the current IsGrouping or NumberOfGroups unchanged; an empty setting
        ' yields one empty part, so Tag stays "" and the default columns apply.
        ReDim Preserve strCaption(2)

        If Not IsNothing(strCaption(0)) Then
            Me.gvHolz.Tag = strCaption(0)
        End If

        If Not IsNothing(strCaption(1)) Then
            IsGrouping = strCaption(1) = "1"
        End If

        If Not IsNothing(strCaption(2)) Then
            ' Prefixing "0" turns an empty field into 0, while "2" becomes "02", which is 2.
            NumberOfGroups = CInt("0" & strCaption(2))
        End If

        'Standard-Konfiguration 
        If Me.gvHolz.Tag = "" Then
            ' Tag holds the column ids joined by semicolons, e.g. "12;15".
            Dim arrList As ArrayList = C_Gen.SetDefaultColumn(Me.TypIZ)

            For i As Integer = 0 To arrList.Count - 1
                Me.gvHolz.Tag = Me.gvHolz.Tag & If(Me.gvHolz.Tag = "", "", ";") & arrList(i)
            Next
        End If

        dt = New DataTable()
        Select Case Me.TypIZ
            Case "RECH_HDS"
                ' Any other type keeps the empty table.
                dt = C_Rech.GenHolzDtZusTable(Id_Kopf)
        End Select

        Me.gcHolz.DataSource = dt
        Me.gvHolz.OptionsView.ShowColumnHeaders = True

        ' Only COLID_n fields stay visible, and n is the column id used for caption lookup and
        ' formatting.
        For ixCol As Integer = 0 To Me.gvHolz.Columns.Count - 1
            With Me.gvHolz.Columns(ixCol)
                Select Case .FieldName
                    Case "SUBTOTAL", "LEVELOFGROUP", "WRITEID"
                        .Visible = False
                        .OptionsColumn.ShowCaption = False

                    Case Else
                        If .FieldName.StartsWith("COLID_") Then
                            Dim ColId As String = Replace(.FieldName, "COLID_", "")
                            Dim Caption As String = cbMain.GetCaptionByColId(CInt(ColId))
                            ' An empty caption keeps the field name as the header.
                            If Caption <> "" Then
                                .Caption = Caption
                            End If

                            Dim whereExp As String = ""
                            ' GetColumn is called for whereExp, which then drives the column
                            ' format.
                            C_Gen.GetColumn(C_Gen.TypGen(TypIZ), CInt(ColId), False, False, whereExp)
                            C_GridDX.gvColumnFormat(Me.gvHolz.Columns(ixCol), whereExp)

                        Else
                            .Visible = False
                            .OptionsColumn.ShowCaption = False
                        End If
                End Select
            End With
        Next

        'Spaltenpositionen einfrieren
        For ixCol As Integer = 0 To Me.gvHolz.Columns.Count - 1
            Me.gvHolz.Columns(ixCol).OptionsColumn.AllowMove = False
        Next

        ' Headers are shown only when there are rows.
        Me.gvHolz.OptionsView.ShowColumnHeaders = Me.gvHolz.RowCount <> 0

        'Funktionen einschraenken
        Me.gvHolz.OptionsFilter.AllowFilterEditor = False
        Me.gvHolz.OptionsCustomization.AllowFilter = False
        Me.gvHolz.OptionsCustomization.AllowSort = False
    End Sub
#End Region

#Region "Spaltenkonfiguration"
    ''' <summary>
    ''' Hides every footer and column menu item, then, unless read-only, adds a copy of the column
    ''' customization item that opens the column dialog, plus check items for the group-column count
    ''' and the grouping flag.
    ''' </summary>
    Private Sub gvMain_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvHolz.PopupMenuShowing
        Dim idxMenu As Integer

        Select Case e.MenuType
            Case GridMenuType.Summary
                Dim menu As GridViewFooterMenu = CType(e.Menu, GridViewFooterMenu)
                For i As Integer = 0 To menu.Items.Count - 1
                    menu.Items(i).Visible = False
                Next

            Case GridMenuType.Column
                Dim menu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)
                For i As Integer = 0 To menu.Items.Count - 1
                    Dim rc As Object = menu.Items(i).Tag
                    If rc = GridStringId.MenuColumnSortAscending Then
                        menu.Items(i).Visible = False
                    ElseIf rc = GridStringId.MenuColumnColumnCustomization Then
                        menu.Items(i).Visible = False
                        ' Remembers where the standard customization item sits, so its replacement
                        ' is inserted at the same place; the index stays 0 if the item is not
                        ' found.
                        idxMenu = i
                    Else
                        menu.Items(i).Visible = False
                    End If
                Next

                If Not bolReadOnly And Not IsNothing(menu.Column) Then
                    Dim pConf As String() = Me.gvHolz.Tag.ToString().Split(";")
                    Dim bolCanMove As Boolean = True
                    ' Walks the configured ids in order until it reaches the grid column matching
                    ' the clicked field; if any id up to there has no "HAB" column name, the group
                    ' item is disabled.
                    For ix As Integer = 0 To UBound(pConf)
                        Dim strColName As String = C_Gen.GetColumn("HAB", CInt(pConf(ix)), True, True)

                        If strColName = "" Then bolCanMove = False

                        If menu.Column.FieldName = Me.gvHolz.Columns(ix).FieldName Then
                            Exit For
                        End If
                    Next

                    e.Menu.Items.Insert(idxMenu, New DXMenuItem(menu.Items(idxMenu).Caption, AddressOf OnSpaltenShow, menu.Items(idxMenu).Image))

                    ' Checked when the column's 1-based visible position is within NumberOfGroups;
                    ' e.g. VisibleIndex 2 with NumberOfGroups 3 gives Tag 3, checked.
                    Dim canMovedMenuItem As New DXMenuCheckItem(CStr(ColString("1460") & " - " & menu.Column.Caption), (menu.Column.VisibleIndex + 1) <= Me.NumberOfGroups, Nothing, AddressOf OnCanMovedItemClick) With {
                        .Tag = menu.Column.VisibleIndex + 1,
                        .Enabled = bolCanMove
                    }

                    menu.Items.Add(canMovedMenuItem)
                    menu.Items.Add(New DXMenuCheckItem("Grouping", IsGrouping, Nothing, AddressOf OnCanGrouping))
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Opens the column dialog with the current ids and reads arrConf back when it returns True.
    ''' </summary>
    Private Sub OnSpaltenShow()
        Dim frm As CalneRio.F_ColumnSelect
        Dim arrConf As New ArrayList
        Dim arrCol As New ArrayList
        Dim pConf As String() = Me.gvHolz.Tag.ToString().Split(";")
        For ix As Integer = 0 To UBound(pConf)
            arrConf.Add(pConf(ix))
        Next

        frm = New CalneRio.F_ColumnSelect()
        If frm.Run(TypIZ, arrConf, cbMain) Then
            Me.gvHolz.Tag = ""
            For ix As Integer = 0 To arrConf.Count - 1
                'Neue Konfiguration
                Me.gvHolz.Tag = Me.gvHolz.Tag & If(Me.gvHolz.Tag = "", "", ";") & arrConf(ix)
                Dim colCaption As String = cbMain.GetCaptionByColId(CInt(arrConf(ix)))
                arrCol.Add(colCaption)
            Next

            Select Case Me.TypIZ
                Case "RECH_HDS"
                    ' Saving first matters, because RefreshGrid rereads the stored setting and
                    ' would otherwise restore the old Tag.
                    UpdateConfig()
            End Select

            ' Removes the current columns before the grid is refilled.
            Me.gvHolz.Columns.Clear()

            'GridDesign
            RefreshGrid()
        End If
        ' Runs whether or not the dialog was confirmed.
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the setting in the same "columns|grouping|count" form that RefreshGrid parses; e.g.
    ''' Tag "12;15" with grouping on and 2 groups gives '12;15|1|2'. Quotes in the ids are doubled
    ''' for the SQL literal.
    ''' </summary>
    Private Sub UpdateConfig()
        Dim strConf As String() = Me.gvHolz.Tag.ToString().Split(";")
        Dim strConfig As String = ""
        Dim bolIsGrouping As Boolean = IsGrouping
        Dim _numberOfGroups As Integer = NumberOfGroups
        For ix As Integer = 0 To UBound(strConf)
            strConfig &= (If(strConfig = "", "", ";")) & strConf(ix)
        Next

        Select Case Me.TypIZ
            Case "RECH_HDS"
                C_Data.ExecuteSQL(String.Format("UPDATE RECH_KOPF SET CONFIG_HOLZ_CUST = '{0}|{1}|{2}' WHERE ID = ", strConfig.Replace("'", "''"), If(bolIsGrouping, 1, 0), _numberOfGroups) & Me.Id_Kopf)
        End Select

    End Sub

    Public Sub OnCanMovedItemClick(sender As Object, e As EventArgs)
        Dim element = CType(sender, DXMenuCheckItem)

        ' When checked, the count becomes this column's 1-based visible position, so it and every
        ' column to its left are marked; when unchecked, the count is cleared to 0.
        If element.Checked Then
            NumberOfGroups = CInt(element.Tag)
        Else
            NumberOfGroups = 0
        End If
        Select Case Me.TypIZ
            Case "RECH_HDS"
                UpdateConfig()
        End Select
        RefreshGrid()
    End Sub

    Public Sub OnCanGrouping(sender As Object, e As EventArgs)
        Dim element = CType(sender, DXMenuCheckItem)
        IsGrouping = element.Checked
        ' The wait cursor covers both the save and the refresh.
        WaitCursor.Show(Me)
        Select Case Me.TypIZ
            Case "RECH_HDS"
                UpdateConfig()
        End Select
        RefreshGrid()
        WaitCursor.Close()
    End Sub

#End Region

#Region "BackColor"
    ''' <summary>
    ''' Eventhandler to change Backcolor
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub gvMain_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gvHolz.RowStyle
        ' Negative handles are not data rows and have no LEVELOFGROUP to read.
        If e.RowHandle >= 0 Then
            Dim tmp_code As Object = Me.gvHolz.GetRow(e.RowHandle)("LEVELOFGROUP")
            If tmp_code IsNot Nothing AndAlso Not IsDBNull(tmp_code) Then
                ' Rows with a nonzero LEVELOFGROUP are drawn bold and italic, while null or 0 keep
                ' the normal style.
                If tmp_code <> 0 Then
                    e.Appearance.FontStyleDelta = FontStyle.Bold Or FontStyle.Italic
                End If
            End If
        End If
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Attaches the custom action menu through C_FormAction when the control loads.
    ''' </summary>
    Private Sub uc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim frmAct = New C_FormAction(Me)
        frmAct.InitCustomActionMenu()
    End Sub

#End Region

End Class
