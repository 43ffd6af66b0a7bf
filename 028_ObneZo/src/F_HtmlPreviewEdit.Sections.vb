' Drives a modal editor for the HTML preview sections of one module type. The user picks one of
' three configuration models: the generator default, the global model, or the user's own. The
' sections of the chosen model are loaded into an in-memory DataTable that is bound to the section
' grid. Run sets up the form and shows it as a dialog; choosing a model goes through
' OnKonfigModel_Changed, which reloads the disabled flag and the sections. Focusing or retyping a
' section row syncs the detail area, which shows either a column list or an SQL command, and edits
' there flow back into the focused row. Deletions of stored rows are only queued in
' _pendingDeletes, and that queue is cleared whenever the model or the sections are reloaded.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.ButtonPanel
Imports LanviVo
Imports CalbeTra.CommExtensions
Imports JalviVia
Imports MidetorLocCore
Imports JaldeRio
Imports MidetorNGgen
Imports DorlaVex
Imports CalneRio

Partial Public Class F_HtmlPreviewEdit
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Interne Section-Tabelle (im Arbeitsspeicher)

    'IDs die beim Speichern aus der DB gelöscht werden müssen

    Public Function Run(pReadOnly As Boolean, pModuleType As String, Optional pNodeCaption As String = "") As Boolean

        _readOnly = pReadOnly
        _moduleType = pModuleType

        ' Loads all captions used by this form in one call; later code reads them from colString
        ' by key, so a key used below must appear in this list.
        colString = C_Loc.LoadColString(0, "11,749,750,5255,5256,5257,4263,5258,5259", "")

        ' A module type without a generator is reported and Run returns False before the dialog is
        ' ever shown.
        Try
            _genModuleKey = C_Gen_Typ.getGeneratorType(_moduleType)
        Catch ex As NotImplementedException
            C_MssgBox.ucMssgBox($"Es existiert kein Generator für [{_moduleType}].$", ucMssgBoxTyp.Kritisch, "", "")
            Return False
        End Try

        Dim module1 = GenModuleRegistry.GetModule(_genModuleKey, Nothing)
        If module1 Is Nothing Then
            C_MssgBox.ucMssgBox($"Es existiert kein Generator für [{_moduleType}].$", ucMssgBoxTyp.Kritisch, "", "")
            Return False
        End If

        cbMain = C_Gen.FillModuleColumns(_moduleType, "")

        'Icons und Texte auf Buttons setzen
        C_Loc.LoadFormStrings(Me, True)

        Dim fa = New C_FormAction(Me)
        fa.InitCustomActionMenu()

        ' Only header buttons tagged "UP" or "DOWN" get a localized caption; untagged buttons and
        ' other tags keep their designer text.
        For Each gc In {gcSectionen, gcFields}
            For Each b As DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton In gc.CustomHeaderButtons
                If b.Tag IsNot Nothing Then
                    Select Case b.Tag
                        Case "UP" : b.Caption = colString.Item("750")
                        Case "DOWN" : b.Caption = colString.Item("749")
                    End Select
                End If
            Next
        Next

        ' The user's GLOBAL_MODEL flag decides through AllowEditConfigType whether the global
        ' model may be edited.
        _allowGlobalModel = CBool(C_Data.Table("SELECT GLOBAL_MODEL FROM USERS WHERE ID=" & CStr(C_SharedData.ID_User)).Rows(0)(0))
        Text = Text & "  - " & If(String.IsNullOrEmpty(pNodeCaption), "", pNodeCaption) & $" [{pModuleType}]"

        ' With no row yet, this selects the column tab so the detail area starts in a defined
        ' state.
        OnSectionTypeChanged(Nothing)

        InitGridSections()
        InitGridFiedls()

        ' InitKonfigModels selects a model through OnKonfigModel_Changed, which already calls
        ' RefreshSections, so the sections are loaded before the RefreshSections call on the next
        ' line.
        InitKonfigModels(True)
        RefreshSections()

        EnableButtons(True)

        ' Column widths are fitted only when no saved form layout could be restored.
        If Not C_Position.LoadFormDX(Me) Then
            gvSections.BestFitColumns()
            gvField.BestFitColumns()
        End If

        ' Runs modally, so Run returns only after the form closes; _changed is the result the
        ' caller gets.
        Me.ShowDialog()

        Return _changed
    End Function

    Private Sub InitKonfigModels(loadDefault As Boolean)

        ' Rows come back with user models first and global models second, because of the ORDER BY
        ' in LoadConfigModelsTable.
        Dim dtModels = LoadConfigModelsTable()

        ' Each button gets as Name the ID of the stored row of its kind, or -1 if there is none,
        ' and getConfigId later reads that Name back as the configuration ID.
        Dim newModelName = Function(pIsGlobal As Boolean) As Integer
                               For Each r As DataRow In dtModels.Rows
                                   If CBool(r("IST_GLOBAL")) = pIsGlobal Then Return CInt(r("ID"))
                               Next
                               Return -1
                           End Function


        Dim configType As Integer = configDefault

        ' On first load, the first model not marked UNZULASSIG wins, so an enabled user model
        ' beats a global one. If every row is disabled or there are none, the generator default is
        ' used. On a reload the current Tag is kept instead.
        If loadDefault Then
            configType = configDefault
            If dtModels.Rows.Count > 0 Then
                For i As Integer = 0 To dtModels.Rows.Count - 1
                    If dtModels.Rows(i)("UNZULASSIG") Then Continue For

                    Dim isGlobal As Boolean = CBool(dtModels.Rows(i)("IST_GLOBAL"))
                    configType = If(isGlobal, configGlobal, configUser)
                    Exit For
                Next
            End If
        Else
            configType = If(bsiModell.Tag Is Nothing, configDefault, CInt(bsiModell.Tag))
        End If

        ' Old items are disposed and their ItemClick handler is detached before new ones are
        ' built, so repeated calls do not stack handlers.
        CalneRio.C_Menu.DisposeItems(bsiModell.ItemLinks, AddressOf OnKonfigModel_Changed)

        bsiModell.ItemLinks.Clear()

        ' Name 0 marks the generator default, which RefreshSections loads from the generator's
        ' preview config instead of the database.
        Dim bbiNone = New BarButtonItem(rcTabelle.Manager, colString.Item("5255")) With {.Name = 0, .Tag = configDefault}
        bbiNone.ImageOptions.ImageKey = "definednameuseinformula"

        ' For a user with only a global row, e.g. ID 42, this button gets Name 42 while bbiLocal
        ' gets -1, and selecting -1 later yields an empty section table.
        Dim bbiGlobal = New BarButtonItem(rcTabelle.Manager, colString.Item("5256")) With {.Name = newModelName(True), .Tag = configGlobal}
        bbiGlobal.ImageOptions.ImageKey = "bo_department"

        Dim bbiLocal = New BarButtonItem(rcTabelle.Manager, colString.Item("5257")) With {.Name = newModelName(False), .Tag = configUser}
        bbiLocal.ImageOptions.ImageKey = "bo_lead"

        bsiModell.AddItem(bbiNone)
        bsiModell.AddItem(bbiGlobal)
        bsiModell.AddItem(bbiLocal)

        Dim isEventAssigned = False
        ' Attaches the click handler to each of the three items and applies the item whose Tag
        ' equals configType right away; passing the link with a Nothing event makes
        ' OnKonfigModel_Changed read sender.Item.
        For linkNumber As Integer = 0 To bsiModell.ItemLinks.Count - 1
            AddHandler bsiModell.ItemLinks(linkNumber).Item.ItemClick, AddressOf OnKonfigModel_Changed
            If bsiModell.ItemLinks(linkNumber).Item.Tag = configType Then
                OnKonfigModel_Changed(bsiModell.ItemLinks(linkNumber), Nothing)
                isEventAssigned = True
            End If
        Next

        ' Falls back to the first item, the generator default.
        If Not isEventAssigned Then
            OnKonfigModel_Changed(bsiModell.ItemLinks(0), Nothing)
        End If
    End Sub

    Private Function LoadConfigModelsTable() As DataTable
        ' Returns global rows plus only the current user's own rows for this module type; the CASE
        ' sorts user rows (1) before global rows (2).
        Return C_Data.Table($" SELECT E.ID,E.UNZULASSIG , E.IST_GLOBAL  " &
                             $" FROM EINST_HTML_PREVIEW E " &
                                   $" WHERE NODE_TAG = {ToSQL(_moduleType)}
           AND ( E.IST_GLOBAL =1 OR  E.ID_USERS = {C_SharedData.ID_User} ) 
           ORDER BY CASE  WHEN E.IST_GLOBAL = 1 THEN 2 else 1 end ")

    End Function

    ''' <summary>
    ''' e is Nothing when called directly with a BarItemLink and not Nothing when raised by a click;
    ''' either way the chosen item's Caption, Tag and Name are copied onto bsiModell, which then
    ''' holds the current model.
    ''' </summary>
    Private Sub OnKonfigModel_Changed(sender As Object, e As ItemClickEventArgs)

        If e Is Nothing Then
            bsiModell.Caption = sender.Item.Caption
            bsiModell.Tag = sender.Item.Tag
            bsiModell.Name = sender.Item.Name
        Else
            bsiModell.Caption = e.Item.Caption
            bsiModell.Tag = e.Item.Tag
            bsiModell.Name = e.Item.Name
        End If

        EnableButtons(True)
        RefreshKonfig()
        RefreshSections()

    End Sub

    ''' <summary>
    ''' Reads back the row ID stored in the item's Name: 0 means generator default, -1 means no
    ''' stored row, and a positive value is an EINST_HTML_PREVIEW ID.
    ''' </summary>
    Private Function getConfigId() As Integer
        Return CInt(bsiModell.Name)
    End Function

    Private Function getConfigType() As Integer
        Return CInt(bsiModell.Tag)
    End Function

    ''' <summary>
    ''' User models can always be edited, the global model only when the user's GLOBAL_MODEL flag is
    ''' set, and the generator default never.
    ''' </summary>
    Private Function AllowEditConfigType() As Boolean
        Select Case getConfigType()

            Case configUser : Return True
            Case configGlobal : Return _allowGlobalModel

            Case Else : Return False

        End Select
    End Function

    Private Sub RefreshKonfig()

        ' Switching the model discards deletes queued for the previous model.
        _pendingDeletes.Clear()
        bciUnzulassig.Checked = False

        ' The generator default has no database row, so its UNZULASSIG stays unchecked; an ID of
        ' -1 finds no row and also leaves it unchecked.
        If getConfigType() = configDefault Then

        Else

            Dim dt = C_Data.Table($"SELECT UNZULASSIG FROM EINST_HTML_PREVIEW WHERE ID={getConfigId()}")
            If dt.Rows.Count > 0 Then
                bciUnzulassig.Checked = CBool(dt.Rows(0)("UNZULASSIG"))
            End If
            dt = Nothing
        End If


    End Sub

    Private Sub InitGridFiedls()

        ' Gives the field grid its ID/LDNR/NAME columns up front, so the column captions and
        ' visibility below can be set before any section is focused.
        Dim dtNew = New DataTable()
        With dtNew.Columns
            .Add("ID", GetType(Integer))
            .Add("LDNR", GetType(Integer))
            .Add("NAME", GetType(String))
        End With

        gcFieldGrid.DataSource = dtNew

        Dim gv = gvField
        For i As Integer = 0 To gv.Columns.Count - 1
            Select Case gv.Columns(i).FieldName
                Case "NAME" : gv.Columns(i).Caption = colString.Item("4263")
                Case Else
                    gv.Columns(i).Visible = False
                    gv.Columns(i).OptionsColumn.ShowInCustomizationForm = False

            End Select

        Next

        gv.OptionsView.ColumnAutoWidth = True
        gv = Nothing

        gcFieldGrid.Dock = DockStyle.Fill
    End Sub

    Private Sub InitGridSections()

        ' The grid is bound to an empty table with the full section schema, so its columns exist
        ' for the setup below.
        _sections = BuildEmptySectionsTable()
        gcSectionGrid.DataSource = _sections

        Dim gv = gvSections
        For i As Integer = 0 To gv.Columns.Count - 1
            Select Case gv.Columns(i).FieldName
                Case "ID"
                    gv.Columns(i).Caption = colString.Item("11")
                    ' The ID column doubles as a delete button that calls ButtonDeleteClick.
                    gv.Columns(i).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE", AddressOf ButtonDeleteClick)

                Case "LDNR"
                    gv.Columns(i).Caption = "#"
                    C_GridDX.ColumnReadOnly(gv.Columns(i))

                Case "TYPE"
                    gv.Columns(i).Caption = colString.Item("5258")
                    C_GridDX.ColumnDisabled(gv.Columns(i))
                    Dim ricSections As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
                    populateImageCombox(ricSections, False)
                    gv.Columns(i).ColumnEdit = ricSections

                Case "NAME"
                    gv.Columns(i).Caption = colString.Item("5259")
                    gv.Columns(i).ColumnEdit = C_GridDX.FormatColText(50)

                Case Else
                    gv.Columns(i).Visible = False
                    gv.Columns(i).OptionsColumn.ShowInCustomizationForm = False
            End Select
        Next

        ' The grid shows sections in LDNR order, which NormalizeLdnr keeps as 10, 20, 30 and so
        ' on.
        gv.Columns("LDNR").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

        gv = Nothing

    End Sub

    Private Sub RefreshFields(pSelColumnsIds As String)

        Dim dt = New DataTable()
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("LDNR", GetType(Integer))
        dt.Columns.Add("NAME", GetType(String))

        ' Builds the field list from a comma-separated ID string. Blank entries are dropped before
        ' numbering, while non-numeric or non-positive IDs are skipped after it, so "12, ,abc,7"
        ' gives ID 12 with LDNR 1 and ID 7 with LDNR 3.
        If Trim(pSelColumnsIds) <> "" Then

            Dim v = pSelColumnsIds.Split(","c)
            Dim values = v.Where(Function(s) s.Trim <> "").ToArray
            For i As Integer = 0 To values.Length - 1
                Dim id As Integer

                If Integer.TryParse(values(i).Trim, id) AndAlso id > 0 Then
                    Dim row = dt.NewRow()
                    row("ID") = id
                    row("LDNR") = i + 1
                    row("NAME") = cbMain.GetCaptionByColId(id)
                    dt.Rows.Add(row)
                End If

            Next
        End If

        ' A new table is bound on each call instead of clearing the old one.
        gcFieldGrid.DataSource = dt

    End Sub

    ''' <summary>
    ''' Liest alle Sections für den aktuellen Konfig aus der DB (oder Defaults) 
    ''' und macht sie als interne Arbeitstabelle verfügbar.
    ''' </summary>
    Private Sub RefreshSections()

        ' Reloading sections drops any queued deletes, so unsaved removals are lost.
        _pendingDeletes.Clear()

        Dim id As Integer = getConfigId()

        ' ID 0 takes the sections from the generator's preview config; a missing config or one
        ' with no sections gives an empty table.
        If id = 0 Then
            Dim previewConfig As GenDataPreview.PreviewConfig = GenModuleRegistry.GetModule(_genModuleKey, Nothing).GetPreviewConfig("")
            If previewConfig Is Nothing OrElse previewConfig.Sections.Count = 0 Then
                _sections = BuildEmptySectionsTable()
            Else
                PopulateSectionsFromConfig(previewConfig)
            End If

        ElseIf id < 0 Then

            _sections = BuildEmptySectionsTable()

        Else
            Dim dt = C_Data.Table("SELECT ID,LDNR, TYPE, NAME, COLUMN_IDS, ID_STRINGS, SQL_COMMAND FROM EINST_HTML_PREVIEW_SECTION " &
                                       "WHERE ID_EINST_HTML_PREVIEW = " & CStr(id) & " ORDER BY LDNR")
            ' Falls back to an empty table of the same schema when the query returns Nothing.
            _sections = If(dt, BuildEmptySectionsTable())
        End If

        ' Renumbering runs on every load, so stored or generated values such as 3, 7, 20 become
        ' 10, 20, 30 in the same order.
        NormalizeLdnr()

        gcSectionGrid.DataSource = _sections

    End Sub

    Private Sub NormalizeLdnr()
        Dim nextLdnr As Integer = 10
        ' ToList takes a snapshot of the sorted rows first, so writing LDNR inside the loop does
        ' not disturb the ordering being enumerated.
        For Each row In _sections.AsEnumerable().OrderBy(Function(r) CInt(r("LDNR"))).ToList()
            row("LDNR") = nextLdnr
            nextLdnr += 10
        Next
    End Sub

    ''' <summary>
    ''' Its columns match the SELECT in RefreshSections, so empty and loaded tables bind the grid
    ''' the same way.
    ''' </summary>
    Private Function BuildEmptySectionsTable() As DataTable
        Dim dt As New DataTable()
        With dt.Columns
            .Add("ID", GetType(Integer))
            .Add("LDNR", GetType(Integer))
            .Add("TYPE", GetType(String))
            .Add("NAME", GetType(String))
            .Add("COLUMN_IDS", GetType(String))
            .Add("ID_STRINGS", GetType(Integer))
            .Add("SQL_COMMAND", GetType(String))
        End With
        Return dt
    End Function

    Private Sub gvSections_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvSections.FocusedRowChanged
        SyncDetailFromRow(gvSections.GetDataRow(gvSections.FocusedRowHandle))
    End Sub

    Private Sub gvSections_RowCountChanged(sender As Object, e As EventArgs) Handles gvSections.RowCountChanged
        ' After rows are removed or added, the detail area follows the focused row, or is cleared
        ' when no row is focused, e.g. after the last section is deleted.
        If gvSections.FocusedRowHandle >= 0 Then
            SyncDetailFromRow(gvSections.GetDataRow(gvSections.FocusedRowHandle))
            Return
        End If
        SyncDetailFromRow(Nothing)
    End Sub

    ''' <summary>
    ''' Synchronisiert die Detailanzeige (Fields + SQL-Command) mit der übergebenen Section-Zeile.
    ''' Muss aufgerufen werden, sobald Daten ins Grid-Datasource geladen wurden.
    ''' </summary>
    Private Sub SyncDetailFromRow(row As DataRow)
        ' --- Kein Datensatz verfügbar (leere Grid) ---
        If row Is Nothing Then
            RefreshFields("")
            ' _syncingDetail stops meSQLCommand_EditValueChanged from writing the text being set
            ' back into a row.
            _syncingDetail = True
            meSQLCommand.Text = ""
            _syncingDetail = False
            OnSectionTypeChanged(Nothing)
            Return
        End If

        ' --- Detail-View auf passenden Tab schalten ---
        OnSectionTypeChanged(row)

        ' --- Felder aus COLUMN_IDS füllen ---
        RefreshFields(row("COLUMN_IDS")?.ToString())

        ' --- SQL-Command anzeigen ---
        _syncingDetail = True
        meSQLCommand.Text = If(row("SQL_COMMAND")?.ToString(), "")
        _syncingDetail = False

    End Sub

    Private Sub gvSections_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvSections.CellValueChanging

        ' Posting the editor and updating the row while the TYPE value is still changing commits
        ' the new type at once, so the tab switch and field reset in gvSections_CellValueChanged
        ' happen without leaving the cell.
        If e.Column.FieldName = "TYPE" Then
            gvSections.PostEditor()
            gvSections.UpdateCurrentRow()
        End If

    End Sub


    Private Sub gvSections_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvSections.CellValueChanged
        If e.Column.FieldName <> "TYPE" Then Return

        Dim row = gvSections.GetDataRow(e.RowHandle)
        OnSectionTypeChanged(row)

        ' A section keeps either a column list or an SQL command: switching to SQLCommand clears
        ' COLUMN_IDS, and switching to any other type clears SQL_COMMAND.
        If e.Value?.ToString() = GenDataPreview.PreviewSectionType.SQLCommand.ToString() Then
            If row IsNot Nothing Then row("COLUMN_IDS") = ""
            RefreshFields("")
            _syncingDetail = True
            meSQLCommand.Text = If(row("SQL_COMMAND")?.ToString(), "")
            _syncingDetail = False

        Else
            _syncingDetail = True
            meSQLCommand.Text = ""
            _syncingDetail = False
            If row IsNot Nothing Then row("SQL_COMMAND") = ""
            RefreshFields(If(row?("COLUMN_IDS")?.ToString(), ""))
        End If
    End Sub

    Private Sub meSQLCommand_EditValueChanged(sender As Object, e As EventArgs) Handles meSQLCommand.EditValueChanged
        ' Only user typing reaches the focused row; text set by code inside the _syncingDetail
        ' guard is ignored.
        If _syncingDetail Then Return
        Dim row = gvSections.GetDataRow(gvSections.FocusedRowHandle)
        If row IsNot Nothing Then row("SQL_COMMAND") = meSQLCommand.Text
    End Sub


    ''' <summary>
    ''' Overwrites every section field except ID_STRINGS on the given row; a Nothing row is ignored,
    ''' and the SQL command defaults to an empty string.
    ''' </summary>
    Private Sub SetRow(row As DataRow,
                       pID As Integer,
                       pTypeSection As String,
                       pCaptionSection As String,
                       pLdnr As Integer,
                       pColIds As String,
                       Optional pSqlCommand As String = "")

        If row Is Nothing Then Return

        row("ID") = pID
        row("TYPE") = pTypeSection
        row("NAME") = pCaptionSection
        row("LDNR") = pLdnr
        row("COLUMN_IDS") = pColIds
        row("SQL_COMMAND") = pSqlCommand

    End Sub
    Private Sub OnSectionTypeChanged(row As DataRow)
        If row Is Nothing Then
            xtcData.SelectedTabPage = xtpColumn
        ElseIf row("TYPE")?.ToString() = GenDataPreview.PreviewSectionType.SQLCommand.ToString() Then
            xtcData.SelectedTabPage = xtpSQL

        Else
            xtcData.SelectedTabPage = xtpColumn
        End If
    End Sub

    ''' <summary>
    ''' The Default type is always valid; SQLCommand needs non-blank text that passes CheckSyntax;
    ''' every other type needs at least one entry in COLUMN_IDS.
    ''' </summary>
    Private Function IsSectionValid(row As DataRow) As Boolean
        Select Case row("TYPE")?.ToString()
            Case GenDataPreview.PreviewSectionType.Default.ToString()
                Return True

            Case GenDataPreview.PreviewSectionType.SQLCommand.ToString()
                Dim sqlCommand = row("SQL_COMMAND")?.ToString()
                If String.IsNullOrWhiteSpace(sqlCommand) Then Return False
                Return CheckSyntax(sqlCommand)

            Case Else
                Return Not String.IsNullOrWhiteSpace(row("COLUMN_IDS")?.ToString())
        End Select

    End Function

#Region "Button-Callbacks"

    Private Function ButtonDeleteClick() As Boolean
        ' Commits any open cell edit before the focused row is read and removed.
        gvSections.PostEditor()

        Dim row = gvSections.GetDataRow(gvSections.FocusedRowHandle)
        If row Is Nothing Then Return False

        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Frage, "", "") <> MsgBoxResult.Yes Then Return False

        ' Only rows with a positive ID exist in the database and are queued for deletion on save;
        ' other rows are simply removed from the in-memory table.
        Dim id As Integer = CInt(row("ID"))
        If id > 0 Then
            _pendingDeletes.Add(id)
        End If

        _sections.Rows.Remove(row)
        Return True
    End Function


    ''' <summary>
    ''' Blank entries are dropped before the list goes to the column picker, so "5,,9" arrives as 5
    ''' and 9. The picker edits selColList in place. Cancel and an empty selection both return an
    ''' empty string.
    ''' </summary>
    Private Function SelectColumns(pCurrentIds As String) As String
        Dim selColList = New ArrayList

        Dim columns() As String = Split(pCurrentIds, ",")
        For i As Integer = 0 To columns.Length - 1
            If Not columns(i) = "" Then selColList.Add(columns(i))
        Next

        If Not New CalneRio.F_ColumnSelect().Run(_moduleType, selColList, cbMain) Then Return ""

        pCurrentIds = ""
        For i As Integer = 0 To selColList.Count - 1
            pCurrentIds &= If(pCurrentIds = "", "", ",") & selColList(i)
        Next

        Return pCurrentIds
    End Function

#End Region

    ''' <summary>
    ''' Writes the new ID list into the focused section and redraws the field grid from it; with no
    ''' focused row, only the field grid changes.
    ''' </summary>
    Private Sub ApplySectionFields(pNewIds As String)
        Dim row = gvSections.GetDataRow(gvSections.FocusedRowHandle)
        If row IsNot Nothing Then
            row("COLUMN_IDS") = pNewIds
        End If

        RefreshFields(pNewIds)
    End Sub


End Class
