' Provides an editable DevExpress grid for the sortiment plan rows of one OBRINO header,
' identified by the id given to Run. Run stores the header and organisation ids and loads the
' localized strings. RefreshGrid then reads the rows through a stored procedure, sums quantity and
' total revenue into the group caption and configures each column. Grid events keep LDNR,
' GESAMTERLOS and the customer id in step while the user edits. SaveGrid validates every row,
' writes the whole grid back in one MERGE, runs a follow-up procedure for each returned ID and
' renumbers LDNR.
Imports ObneZo.ObneZo_DB2021.dbo
Imports MidetorAppCore
Imports CalbeTra
Imports GalleZa
Imports LanviVo
Imports DorlaVex
Imports ObraBex
Imports JalviVia
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraEditors.Repository


''' <summary>
''' User control holding gvSortiment inside gcPlanSorte. Run must be called before RefreshGrid,
''' because RefreshGrid reads ColStringGrid, which stays Nothing until Run loads it.
''' </summary>
Public Class ucOBRINO_GridSortiment

#Region "Variables"

    ''' <summary>
    ''' Header id whose sortiment rows are loaded, merged, deleted and renumbered; it is 0 until Run
    ''' sets it.
    ''' </summary>
    Private Id_Kopf As Integer = 0
    ''' <summary>
    ''' Organisation id passed to the customer search dialog and to the selection that builds the
    ''' customer lookup.
    ''' </summary>
    Private Id_AclOrg As Integer = 0

    ''' <summary>
    ''' Localized strings keyed by the ids requested in Run, used for column captions and the group
    ''' title.
    ''' </summary>
    Private ColStringGrid As Collection = Nothing
    ''' <summary>
    ''' Localized strings holding the validation message that ValidRow_HeSortiment shows.
    ''' </summary>
    Private ColString As Collection = Nothing

#End Region

#Region "Properties"

#End Region

#Region "Events"

    ''' <summary>
    ''' Filters the column header context menu. Each item whose Tag passes none of the listed
    ''' comparisons is hidden, and matched items keep their visibility. Other menu types are left
    ''' unchanged.
    ''' </summary>
    Private Sub gv_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvSortiment.PopupMenuShowing
        Select Case e.MenuType

            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column
                Dim MenuColumn As DevExpress.XtraGrid.Menu.GridViewColumnMenu = e.Menu

                For n As Int32 = 0 To MenuColumn.Items.Count - 1

                    Dim TagItem As Object = MenuColumn.Items(n).Tag

                    If Not (TagItem = CType(33, DevExpress.XtraGrid.Localization.GridStringId) OrElse
                        TagItem = CType(34, DevExpress.XtraGrid.Localization.GridStringId) OrElse
                        TagItem = CType(93, DevExpress.XtraGrid.Localization.GridStringId) OrElse
                        TagItem = CType(94, DevExpress.XtraGrid.Localization.GridStringId) OrElse
                        TagItem = CType(41, DevExpress.XtraGrid.Localization.GridStringId) OrElse
                        TagItem = CType(45, DevExpress.XtraGrid.Localization.GridStringId) OrElse
                        TagItem = CType(36, DevExpress.XtraGrid.Localization.GridStringId) OrElse
                        TagItem = CType(35, DevExpress.XtraGrid.Localization.GridStringId) OrElse
                        TagItem = CType(39, DevExpress.XtraGrid.Localization.GridStringId) OrElse
                       TagItem = (MenuColumn.Items(n).Visible = Not gvSortiment.OptionsBehavior.Editable)) Then

                        MenuColumn.Items(n).Visible = False

                    End If

                Next

        End Select

    End Sub

    ''' <summary>
    ''' Blocks leaving a row while ID_T_HOLZART or ID_T_HOLZSORTE is empty. SaveGrid reruns the same
    ''' check for every row.
    ''' </summary>
    Private Sub gvSortiment_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvSortiment.ValidateRow

        e.Valid = ValidRow_HeSortiment(e.RowHandle)

    End Sub

    ''' <summary>
    ''' Pressing the Ctrl key alone, while the ID_ADR_KUNDE cell is focused in an editable grid,
    ''' opens the address search. The search starts from the focused row's current customer id, or
    ''' from empty text on the new-item row, whose handle is negative.
    ''' </summary>
    Private Sub gcSortiment_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gcSortiment.ProcessGridKey

        If e.KeyCode = Keys.ControlKey AndAlso e.Control AndAlso gvSortiment.Editable Then
            If gvSortiment.FocusedColumn.FieldName = "ID_ADR_KUNDE" Then

                Dim KeyNeu As String = ""
                If gvSortiment.FocusedRowHandle >= 0 Then KeyNeu = gvSortiment.GetDataRow(gvSortiment.FocusedRowHandle).Item("ID_ADR_KUNDE").ToString

                If (New CalneRio.F_Adresse_Suchen).Run(KeyNeu, "ADR_KUNDE_HELP", Id_AclOrg) Then
                    ' The "0" prefix turns an empty result into "0", which fails the test, while
                    ' "15" becomes "015" and compares as 15 > 0. Only then is the id written back
                    ' as an integer and the row repainted.
                    If "0" & KeyNeu > 0 Then
                        gvSortiment.SetRowCellValue(gvSortiment.FocusedRowHandle, gvSortiment.FocusedColumn, CInt(KeyNeu))
                        gvSortiment.RefreshRow(gvSortiment.FocusedRowHandle)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Suppresses the grid's default error dialog after a failed ValidateRow, so the column error
    ''' set by ValidRow_HeSortiment is the only feedback while the row stays invalid.
    ''' </summary>
    Private Sub gv_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvSortiment.InvalidRowException
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Keeps GESAMTERLOS equal to MENGE times ERLOS whenever either input changes, e.g. MENGE 2.5
    ''' and ERLOS 40 give 100. If either cell is missing or DBNull, the total is cleared to DBNull
    ''' rather than left stale.
    ''' </summary>
    Private Sub gvSortiment_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvSortiment.CellValueChanged

        Select Case e.Column.FieldName

            Case "MENGE", "ERLOS"

                Dim Menge As Object = gvSortiment.GetRowCellValue(e.RowHandle, "MENGE")
                Dim Erlos As Object = gvSortiment.GetRowCellValue(e.RowHandle, "ERLOS")

                If Menge IsNot Nothing AndAlso Erlos IsNot Nothing AndAlso Not IsDBNull(Menge) AndAlso Not IsDBNull(Erlos) Then
                    gvSortiment.SetRowCellValue(e.RowHandle, "GESAMTERLOS", c_format.to_decimal(Menge.ToString) * c_format.to_decimal(Erlos.ToString))
                Else
                    gvSortiment.SetRowCellValue(e.RowHandle, "GESAMTERLOS", DBNull.Value)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Numbers a new row one past the highest LDNR already in the grid, e.g. existing 1, 2 and 5
    ''' give 6. An empty grid starts at 1.
    ''' </summary>
    Private Sub gvSortiment_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gvSortiment.InitNewRow

        Dim LdNrList As List(Of Integer) = New List(Of Integer)

        For n As Integer = 0 To gvSortiment.DataRowCount - 1
            Dim rowIndex As Integer = gvSortiment.GetRowHandle(n)

            ' Rows with an empty LDNR are skipped. The "0" prefix keeps the text convertible when
            ' it is added to the integer list, so "3" becomes "03" and then 3.
            If gvSortiment.GetDataRow(rowIndex) IsNot Nothing AndAlso gvSortiment.GetRowCellValue(n, "LDNR").ToString <> "" Then
                LdNrList.Add("0" & gvSortiment.GetRowCellValue(n, "LDNR"))
            End If

        Next

        If LdNrList.Count = 0 Then
            gvSortiment.SetRowCellValue(e.RowHandle, "LDNR", 1)
        Else
            gvSortiment.SetRowCellValue(e.RowHandle, "LDNR", LdNrList.Max() + 1)
        End If

    End Sub

#End Region

#Region "Functions/Subs"
    ''' <summary>
    ''' Hidden from designer serialization, so the form designer does not store the value. It reads
    ''' and writes gcPlanSorte.ShowCaption directly.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property GridCaptionShow As Boolean
        Get
            Return gcPlanSorte.ShowCaption
        End Get
        Set(value As Boolean)
            gcPlanSorte.ShowCaption = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the group caption as RefreshGrid last formatted it, totals included.
    ''' </summary>
    Public ReadOnly Property GridCaption As String
        Get
            Return gcPlanSorte.Text
        End Get
    End Property

    ''' <summary>
    ''' Stores the ids used by loading, saving and the lookups, and fills both string collections.
    ''' Every key that RefreshGrid later reads from ColStringGrid appears in the first list.
    ''' </summary>
    Public Sub Run(pIdOBRINO_Kopf As Integer, pIdAclOrg As Integer)
        Id_Kopf = pIdOBRINO_Kopf
        Id_AclOrg = pIdAclOrg
        ' collection mit denn immer wiederkehrenden String laden
        ColStringGrid = MidetorLocCore.C_Loc.LoadColString(2, "3115,3108,3114,11,3120,3116,3117,3118,3109,3110,3111,3112,3113,3119,3121,3784,4072,4073,4075,4076", "")
        ' collection mit selten vorkommenden Strings laden
        ColString = MidetorLocCore.C_Loc.LoadColString(0, "2698", "")

    End Sub

    ''' <summary>
    ''' Inverted flag: True makes the grid read-only and False makes it editable. The ID column,
    ''' which carries the delete button, follows the same switch when it exists. This editable state
    ''' also gates the delete button and the Ctrl search.
    ''' </summary>
    Public Sub EnableButtons(pValue As Boolean)
        gvSortiment.OptionsBehavior.Editable = Not pValue
        If gvSortiment.Columns("ID") Is Nothing = False Then
            With gvSortiment.Columns("ID")
                .OptionsColumn.AllowEdit = Not pValue
                .OptionsColumn.AllowFocus = Not pValue
                .OptionsColumn.ReadOnly = Not pValue
            End With
        End If
    End Sub

    ''' <summary>
    ''' Reloads the rows of Id_Kopf from the stored procedure, binds them as a new table and
    ''' reconfigures the columns, so any unsaved grid edits are replaced.
    ''' </summary>
    Public Sub RefreshGrid()

        Dim sCmd As String = "midetor_OBRINO_PLAN_SORTIMENT_SEL"
        Dim tblDaten As DataTable = DorlaVex.C_Data.Table(sCmd, {DorlaVex.C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_Kopf)})

        Dim iSumStueck As Decimal = 0D
        Dim iSumErlos As Decimal = 0D

        ' Empty cells count as 0 in both totals. The quantity is formatted with the "0" pattern
        ' and the revenue with "0.00".
        For n As Integer = 0 To tblDaten.Rows.Count - 1
            iSumStueck = iSumStueck + If(tblDaten.Rows(n).Item("MENGE").ToString = "", 0, tblDaten.Rows(n).Item("MENGE"))
            iSumErlos = iSumErlos + If(tblDaten.Rows(n).Item("GESAMTERLOS").ToString = "", 0, tblDaten.Rows(n).Item("GESAMTERLOS"))
        Next

        ' Caption pattern: title, then the quantity label and total, then the revenue label and
        ' total, e.g. "Title    (Label: 12   -   Label: 345.50)".
        gcPlanSorte.Text = String.Format("{0}    ({1}: {2}   -   {3}: {4})",
                                          ColStringGrid("3115"),
                                          ColStringGrid("3108"), c_format.to_string(iSumStueck, "0"),
                                          ColStringGrid("3114"), c_format.to_string(iSumErlos, "0.00"))

        Me.gcSortiment.DataSource = tblDaten
        With gvSortiment
            ' Columns come from the procedure's result set. Each known field gets a caption key
            ' and an editor, and any other field falls into Case Else.
            For n As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(n).FieldName

                    Case "ID"
                        .Columns(n).Caption = ColStringGrid("11")
                        ' The ID column doubles as the delete button, wired to ButtonDeleteClick.
                        ' It takes neither focus nor a tab stop, so keyboard navigation skips it.
                        .Columns(n).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE", AddressOf ButtonDeleteClick)
                        .Columns(n).OptionsColumn.AllowFocus = False
                        .Columns(n).OptionsColumn.TabStop = False
                        .Columns(n).OptionsColumn.AllowMove = False

                    Case "LDNR"
                        .Columns(n).Caption = ColStringGrid("3120")
                        .Columns(n).ColumnEdit = C_GridDX.FormatColNum("##0")
                        .Columns(n).OptionsColumn.TabStop = False
                        .Columns(n).OptionsColumn.AllowMove = False

                    Case "ID_T_HOLZART"
                        .Columns(n).Caption = ColStringGrid("3116")
                        ' These lookups list only rows with UNZULASSIG = 0, ordered by LDNR, and
                        ' display KURZ.
                        .Columns(n).ColumnEdit = C_GridDX.FormatLookUpGridEdit(C_Data.Table("SELECT ID,KURZ,LANG FROM T_HOLZART WHERE UNZULASSIG = 0 ORDER BY LDNR"), "KURZ")

                    Case "ID_T_HOLZSORTE"
                        .Columns(n).Caption = ColStringGrid("3117")
                        .Columns(n).ColumnEdit = C_GridDX.FormatLookUpGridEdit(C_Data.Table("SELECT ID,KURZ,LANG FROM T_HOLZSORTE WHERE UNZULASSIG = 0 ORDER BY LDNR"), "KURZ")

                    Case "ID_T_GKL"
                        .Columns(n).Caption = ColStringGrid("3118")
                        Dim tblGkl As DataTable = C_Data.Table("SELECT ID,KURZ,LANG FROM T_GKL WHERE UNZULASSIG = 0 ORDER BY LDNR")
                        ' A blank row is inserted first so the user can clear ID_T_GKL, which
                        ' ValidRow_HeSortiment does not require, unlike ID_T_HOLZART and
                        ' ID_T_HOLZSORTE.
                        Dim NewRow As DataRow = tblGkl.NewRow
                        tblGkl.Rows.InsertAt(NewRow, 0)
                        .Columns(n).ColumnEdit = C_GridDX.FormatLookUpGridEdit(tblGkl, "KURZ")

                    Case "MENGE"
                        .Columns(n).Caption = ColStringGrid("3108")
                        .Columns(n).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000")

                    Case "LAENGE_VON"
                        .Columns(n).Caption = ColStringGrid("3109")
                        ' The number of decimal places comes from the LAENGE_DEC app setting, so a
                        ' value of 2 yields the mask "#0.00". The same mask is built for
                        ' LAENGE_BIS and LAENGE_ZUGABE.
                        .Columns(n).ColumnEdit = C_GridDX.FormatColNum("#0." & StrDup(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))

                    Case "LAENGE_BIS"
                        .Columns(n).Caption = ColStringGrid("4072")
                        .Columns(n).ColumnEdit = C_GridDX.FormatColNum("#0." & StrDup(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))

                    Case "LAENGE_ZUGABE"
                        .Columns(n).Caption = ColStringGrid("3110")
                        .Columns(n).ColumnEdit = C_GridDX.FormatColNum("#0." & StrDup(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))

                    Case "MDM_VON"
                        .Columns(n).Caption = ColStringGrid("3111")
                        .Columns(n).ColumnEdit = C_GridDX.FormatColNum("##0")

                    Case "MDM_BIS"
                        .Columns(n).Caption = ColStringGrid("4073")
                        .Columns(n).ColumnEdit = C_GridDX.FormatColNum("##0")

                    Case "ZDM_VON"
                        .Columns(n).Caption = ColStringGrid("3112")
                        .Columns(n).ColumnEdit = C_GridDX.FormatColNum("##0")

                    Case "STOCK_MAX"
                        .Columns(n).Caption = ColStringGrid("4075")
                        .Columns(n).ColumnEdit = C_GridDX.FormatColNum("##0")

                    Case "ERLOS"
                        .Columns(n).Caption = ColStringGrid("3113")
                        .Columns(n).ColumnEdit = C_GridDX.FormatColNum("##0.00")

                    ' GESAMTERLOS is disabled because CellValueChanged computes it from MENGE and
                    ' ERLOS.
                    Case "GESAMTERLOS"
                        .Columns(n).Caption = ColStringGrid("3114")
                        C_GridDX.ColumnDisabled(.Columns(n))
                        C_GridDX.gvColumnFormat(.Columns(n), "0.00")

                    Case "BEMERKUNG"
                        .Columns(n).Caption = ColStringGrid("3119")
                        .Columns(n).ColumnEdit = C_GridDX.FormatColText(75)

                    Case "ID_ADR_KUNDE"
                        .Columns(n).Caption = ColStringGrid("3121")

                        Dim sTable As String = ""
                        Dim sWhere As String = ""

                        ' MainFromWhere supplies sTable and sWhere for the ADR_KUNDE_HELP
                        ' selection under Id_AclOrg, the same selection name the Ctrl search uses.
                        ' An empty where clause drops the WHERE keyword. Each entry shows NUMMER
                        ' and KURZBEZEICHNUNG joined by a comma, with NULL parts as empty text.
                        MidetorNGgen.C_Selection.MainFromWhere("ADR_KUNDE_HELP", sTable, sWhere, Id_AclOrg)
                        Dim sCmd1 As String = "SELECT DISTINCT ADR.ID, ISNULL(ADR.NUMMER,'') + ', ' + ISNULL(ADR.KURZBEZEICHNUNG,'') LANG " &
                                        " FROM " & sTable &
                                            If(sWhere = "", "", " WHERE " & sWhere)

                        .Columns(n).ColumnEdit = C_GridDX.FormatLookUpGridEdit(C_Data.Table(sCmd1), "LANG")

                    Case "ID_OBRINO_T_QUASATOR"
                        .Columns(n).Caption = ColStringGrid("3784")

                        ' Only quasator entries linked to this header are offered, sorted by
                        ' WO_KURZ. A leading blank row lets the link be cleared.
                        Dim TblQuasator As DataTable = C_Data.Table("SELECT OBRINO_T_QUASATOR.ID,T_QUASATOR.WO_KURZ KURZ,T_QUASATOR.WO_LANG LANG,T_QUASATOR.HEKTAR 'Hektar [ha]' FROM OBRINO_T_QUASATOR INNER JOIN T_QUASATOR ON T_QUASATOR.ID = OBRINO_T_QUASATOR.ID_T_QUASATOR WHERE OBRINO_T_QUASATOR.ID_OBRINO_KOPF = " & Id_Kopf & " ORDER BY T_QUASATOR.WO_KURZ")

                        Dim row As DataRow = TblQuasator.NewRow
                        TblQuasator.Rows.InsertAt(row, 0)
                        .Columns(n).ColumnEdit = C_GridDX.FormatLookUpGridEdit(TblQuasator, "KURZ")

                    Case "BEZEICHNUNG"
                        .Columns(n).Caption = ColStringGrid("4076")
                        C_GridDX.ColumnDisabled(.Columns(n))

                    ' Unlisted fields are read-only. Those whose name starts with ID are also
                    ' hidden and kept out of the customization form, so users cannot show them
                    ' again.
                    Case Else
                        C_GridDX.ColumnReadOnly(.Columns(n))
                        If .Columns(n).FieldName.StartsWith("ID") Then
                            .Columns(n).Visible = False
                            .Columns(n).OptionsColumn.ShowInCustomizationForm = False
                        End If

                End Select

            Next

            ' Grouping is cleared and the grid is initialized only after all columns are
            ' configured, and focused-cell highlighting is turned off.
            .ClearGrouping()
            gcSortiment.ForceInitialize()

            .OptionsSelection.EnableAppearanceFocusedCell = False
        End With

    End Sub

    ''' <summary>
    ''' Applies the same logic as ButtonDeleteClick to any view passed in. On the new-item row
    ''' (negative handle) it closes the editor and discards the pending row; otherwise it deletes
    ''' the focused row. A view that is not editable is left as it is and False is returned. The
    ''' result is a Boolean typed as Object.
    ''' </summary>
    Private Function Delete_GridRow(gv As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim bOK As Object = False
        With gv
            If .OptionsBehavior.Editable Then
                If .FocusedRowHandle < 0 Then
                    .CloseEditor()
                    .CancelUpdateCurrentRow()
                    bOK = True
                Else
                    .DeleteRow(.FocusedRowHandle)
                    bOK = True
                End If
            End If
        End With
        Return bOK
    End Function

    ''' <summary>
    ''' Shows the error with the grid caption and returns False at the first invalid row, writing
    ''' nothing in that case. Otherwise it saves and returns True.
    ''' </summary>
    Public Function SaveGrid() As Boolean

        ' Closing the editor and committing the current row push any pending cell edit into the
        ' data source, so validation and the SQL below see it.
        gvSortiment.CloseEditor()
        gvSortiment.UpdateCurrentRow()


        For n As Integer = 0 To gvSortiment.RowCount - 1
            Dim rowIndex As Integer = gvSortiment.GetRowHandle(n)

            If gvSortiment.GetDataRow(rowIndex) IsNot Nothing Then
                If Not ValidRow_HeSortiment(rowIndex) Then
                    C_MssgBox.Meldung(String.Concat("FE-G1-39", "{", gcPlanSorte.Text, vbNewLine, "}"), ucMssgBoxTyp.FehlerAbbruch, "", "")
                    Return False
                End If
            End If

        Next

        ' The active filter is switched off so DataRowCount and the loop below cover every row,
        ' not just the visible ones. Otherwise filtered rows would be missing from the source and
        ' the MERGE would delete them. The filter is restored on both paths.
        Dim bFilterAktiv As Boolean = gvSortiment.ActiveFilterEnabled
        gvSortiment.ActiveFilterEnabled = False
        If gvSortiment.DataRowCount = 0 Then
            gvSortiment.ActiveFilterEnabled = bFilterAktiv
            ' An empty grid deletes all sortiment rows of this header.
            C_Data.Table("DELETE FROM OBRINO_PLAN_SORTIMENT WHERE ID_OBRINO_KOPF = " & Id_Kopf)
        Else

            'String bauen
            Dim sbGridViewParameter As List(Of String) = New List(Of String)

            For rowIndex As Integer = 0 To gvSortiment.DataRowCount - 1

                ' Each row becomes one SELECT of literals. The ID gets a "0" prefix, so a new row
                ' with an empty ID yields 0, which matches no stored row and is inserted, while
                ' "17" becomes 017. Commas become periods, so "2,5" becomes the SQL decimal 2.5.
                ' Empty cells become NULL, except MENGE, which becomes 0. BEMERKUNG is quoted,
                ' with embedded single quotes doubled.
                sbGridViewParameter.Add("SELECT" & " 0" & gvSortiment.GetRowCellValue(rowIndex, "ID").ToString & " ID," &
                                         Id_Kopf & " ID_OBRINO_KOPF," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "LDNR").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "LDNR").ToString, ",", ".")) & " LDNR," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "ID_T_HOLZART").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "ID_T_HOLZART").ToString, ",", ".")) & " ID_T_HOLZART," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "ID_T_HOLZSORTE").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "ID_T_HOLZSORTE").ToString, ",", ".")) & " ID_T_HOLZSORTE," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "ID_T_GKL").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "ID_T_GKL").ToString, ",", ".")) & " ID_T_GKL," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "MENGE").ToString = "", "0", Replace(gvSortiment.GetRowCellValue(rowIndex, "MENGE").ToString, ",", ".")) & " MENGE," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "LAENGE_VON").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "LAENGE_VON").ToString, ",", ".")) & " LAENGE_VON," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "LAENGE_BIS").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "LAENGE_BIS").ToString, ",", ".")) & " LAENGE_BIS," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "LAENGE_ZUGABE").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "LAENGE_ZUGABE").ToString, ",", ".")) & " LAENGE_ZUGABE," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "MDM_VON").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "MDM_VON").ToString, ",", ".")) & " MDM_VON," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "MDM_BIS").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "MDM_BIS").ToString, ",", ".")) & " MDM_BIS," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "ZDM_VON").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "ZDM_VON").ToString, ",", ".")) & " ZDM_VON," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "STOCK_MAX").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "STOCK_MAX").ToString, ",", ".")) & " STOCK_MAX," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "ERLOS").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "ERLOS").ToString, ",", ".")) & " ERLOS," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "ID_ADR_KUNDE").ToString = "", "NULL", Replace(gvSortiment.GetRowCellValue(rowIndex, "ID_ADR_KUNDE").ToString, ",", ".")) & " ID_ADR_KUNDE," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "ID_OBRINO_T_QUASATOR").ToString = "", "NULL", gvSortiment.GetRowCellValue(rowIndex, "ID_OBRINO_T_QUASATOR").ToString) & " ID_OBRINO_T_QUASATOR," &
                                If(gvSortiment.GetRowCellValue(rowIndex, "BEMERKUNG").ToString = "", "NULL", "'" & Replace(gvSortiment.GetRowCellValue(rowIndex, "BEMERKUNG").ToString(), "'", "''") & "'") & " BEMERKUNG," &
                                $"{C_SharedData.ID_User} ID_USERS, {C_SharedData.ID_User} ID_USERS_ANDERUNG, {"GETDATE()"} DATUM, {"GETDATE()"} DATUM_ANDERUNG   ")
            Next
            gvSortiment.ActiveFilterEnabled = bFilterAktiv

            If sbGridViewParameter.Count > 0 Then

                ' UNION ALL joins the per-row SELECTs into one source, e.g. three rows give three
                ' SELECTs joined by two UNION ALL.
                Dim sSelectTmp As String = String.Join(" UNION ALL ", sbGridViewParameter.ToList)


                ' The CTE limits the MERGE target to this header's rows, so NOT MATCHED BY Source
                ' deletes only those rows of Id_Kopf that are no longer in the grid. Matched rows
                ' are updated and keep their original ID_USERS and DATUM, while the change user
                ' and change date are refreshed. Unmatched source rows are inserted without the ID
                ' column.
                Dim tblZuweisungKauf As DataTable = C_Data.Table(" WITH T AS ( SELECT  ID, ID_OBRINO_KOPF," &
                                                                 "  LDNR,ID_T_HOLZART,ID_T_HOLZSORTE, ID_T_GKL, MENGE  ,LAENGE_VON,LAENGE_BIS, LAENGE_ZUGABE, MDM_VON,MDM_BIS, ZDM_VON,STOCK_MAX, ERLOS, ID_ADR_KUNDE,ID_OBRINO_T_QUASATOR ,BEMERKUNG   ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG " &
                                                                 " FROM OBRINO_PLAN_SORTIMENT WHERE ID_OBRINO_KOPF = " & Id_Kopf & " )" &
                                                                 "  MERGE T AS target USING ( " & sSelectTmp & " ) AS Source " &
                                                                 "  ON (target.ID_OBRINO_KOPF = Source.ID_OBRINO_KOPF AND target.ID = Source.ID ) " &
                                                                 " WHEN NOT MATCHED BY target THEN " &
                                                                 " INSERT ( ID_OBRINO_KOPF , LDNR,ID_T_HOLZART,ID_T_HOLZSORTE, ID_T_GKL, MENGE  ,LAENGE_VON,LAENGE_BIS, LAENGE_ZUGABE, MDM_VON,MDM_BIS, ZDM_VON,STOCK_MAX, ERLOS, ID_ADR_KUNDE,ID_OBRINO_T_QUASATOR ,BEMERKUNG  ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ) " &
                                                                 " VALUES " &
                                                                 " ( ID_OBRINO_KOPF , LDNR,ID_T_HOLZART,ID_T_HOLZSORTE, ID_T_GKL, MENGE  ,LAENGE_VON,LAENGE_BIS, LAENGE_ZUGABE, MDM_VON,MDM_BIS, ZDM_VON, STOCK_MAX, ERLOS, ID_ADR_KUNDE,ID_OBRINO_T_QUASATOR ,BEMERKUNG  ,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ) " &
                                                                 " WHEN MATCHED  " &
                                                                 " THEN " &
                                                                 " UPDATE SET" &
                                                                 " target.LDNR = Source.LDNR , target.ID_T_HOLZART = Source.ID_T_HOLZART , target.ID_T_HOLZSORTE = Source.ID_T_HOLZSORTE , target.ID_T_GKL = Source.ID_T_GKL , target.MENGE = Source.MENGE , target.LAENGE_VON = Source.LAENGE_VON , target.LAENGE_BIS = Source.LAENGE_BIS , target.LAENGE_ZUGABE = Source.LAENGE_ZUGABE , target.MDM_VON = Source.MDM_VON , target.MDM_BIS = Source.MDM_BIS , target.ZDM_VON = Source.ZDM_VON , target.STOCK_MAX = Source.STOCK_MAX , target.ERLOS = Source.ERLOS , target.ID_ADR_KUNDE = Source.ID_ADR_KUNDE , target.ID_OBRINO_T_QUASATOR = Source.ID_OBRINO_T_QUASATOR, target.BEMERKUNG = Source.BEMERKUNG ,target.ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", target.DATUM_ANDERUNG = GETDATE() " &
                                                                 " WHEN NOT MATCHED BY Source " &
                                                                 " THEN  " &
                                                                 " DELETE " &
                                                                 " OUTPUT INSERTED.ID; ")

                ' OUTPUT INSERTED.ID returns the ID of each inserted or updated row. The procedure
                ' is called once per returned row. Its name comes from the option
                ' SQLspOBRINO_PlanSortimentUpd and falls back to the built-in name when that option
                ' is empty.
                If tblZuweisungKauf.Rows.Count > 0 Then
                    Dim sCmdKaufDetailParam As String = LanviVo.C_Optionen.GetText("SQLspOBRINO_PlanSortimentUpd")
                    If sCmdKaufDetailParam = "" Then sCmdKaufDetailParam = "midetor_OBRINO_PLAN_SORTIMENT_BEZEICHNUNG_UPD"
                    For i As Integer = 0 To tblZuweisungKauf.Rows.Count - 1
                        ' A returned row whose ID is DBNull is skipped instead of being passed to
                        ' the procedure.
                        If IsDBNull(tblZuweisungKauf.Rows(i).Item("ID")) Then Continue For
                        Dim sCmd As String = sCmdKaufDetailParam
                        Call DorlaVex.C_Data.Table(sCmd,
                                                     {C_Data.ParBindInt32("pID_OBRINO_PLAN_SORTIMENT", tblZuweisungKauf.Rows(i).Item("ID").ToString)})
                    Next
                End If

                ' Renumbers LDNR for this header to 1..n, ordered by ID first and LDNR second, so
                ' the saved order follows ID. For example, rows with IDs 5, 9 and 12 and LDNR 3, 1
                ' and 2 end up with 1, 2 and 3. The grid keeps its old LDNR values until
                ' RefreshGrid reloads it.
                C_Data.ExecuteSQL("UPDATE OBRINO_PLAN_SORTIMENT SET  LDNR= A.ROWNUM " &
                 " FROM OBRINO_PLAN_SORTIMENT W " &
                 " INNER JOIN ( SELECT row_number() OVER ( ORDER BY LW.ID, LW.LDNR ) AS ROWNUM, LW.ID	FROM OBRINO_PLAN_SORTIMENT LW	WHERE ID_OBRINO_KOPF = 0" & Id_Kopf & ") A ON W.ID = a.ID  " &
                 " WHERE W.ID_OBRINO_KOPF =0" & Id_Kopf & "")

            End If
        End If

        ' Reached after a validated save, on both the delete-all path and the MERGE path.
        Return True

    End Function

    ''' <summary>
    ''' Checks only ID_T_HOLZART and ID_T_HOLZSORTE, and only if those columns exist in the view. A
    ''' missing or empty value sets a column error with the localized text and returns False at the
    ''' first failure. Both ValidateRow and SaveGrid depend on this result.
    ''' </summary>
    Private Function ValidRow_HeSortiment(rowIndex As Integer) As Boolean

        ValidRow_HeSortiment = True

        For c As Integer = 0 To gvSortiment.Columns.Count - 1

            Select Case gvSortiment.Columns(c).FieldName

                Case "ID_T_HOLZART", "ID_T_HOLZSORTE"

                    If gvSortiment.GetRowCellValue(rowIndex, gvSortiment.Columns(c).FieldName) Is Nothing OrElse
                                                    gvSortiment.GetRowCellValue(rowIndex, gvSortiment.Columns(c).FieldName).ToString() = "" Then

                        gvSortiment.SetColumnError(gvSortiment.Columns(c), ColString("2698"))
                        ValidRow_HeSortiment = False
                        Exit For

                    End If

            End Select

        Next

    End Function

    ''' <summary>
    ''' Handler for the ID column's delete button. It works like Delete_GridRow but is fixed to
    ''' gvSortiment, so rows are removed only while the grid is editable. A removed row is then
    ''' absent from the MERGE source, so the next SaveGrid deletes it in the database.
    ''' </summary>
    Private Function ButtonDeleteClick()
        Dim bOK As Object = False
        With gvSortiment
            If .OptionsBehavior.Editable Then
                If .FocusedRowHandle < 0 Then
                    .CloseEditor()
                    .CancelUpdateCurrentRow()
                    bOK = True
                Else
                    .DeleteRow(.FocusedRowHandle)
                    bOK = True
                End If
            End If
        End With
        Return bOK
    End Function

#End Region

End Class
