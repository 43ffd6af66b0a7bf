' Shows and saves the material lines of one header record in a DevExpress grid. Depending on the
' type passed to Run, it reads and writes either OBRINO_VOLLZUG_MATERIAL or OBRINO_KOPF_MATERIAL.
' Run must be called first: it stores the type, the header ID and the ACL organisation, and it
' loads the caption strings that RefreshGrid and row validation use. RefreshGrid binds the rows
' and sets up each known column. While the user edits, grid events keep row numbers, required
' fields and the catalog-derived columns up to date. SaveGrid validates every row, then brings the
' table in line with the grid through one MERGE and renumbers LDNR.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo.C_MssgBox
Imports LanviVo.ucMssgBoxTyp
Imports JalviVia.C_GridDX
Imports DorlaVex.C_Data
Imports WfpNGgen.C_Selection
Imports CalneRio

Public Class ucOBRINO_GridMaterial
    ''' <summary>
    ''' Header ID, ACL organisation and type are set only by Run. Both the loading and the saving
    ''' SQL filter on Id_Kopf, so every read and write stays within that one header.
    ''' </summary>
    Private Id_Kopf As Integer
    Private Id_AclOrg As Integer
    Private strTyp As String
    ''' <summary>
    ''' Caption and message strings looked up by key. The field stays Nothing until Run is called,
    ''' so calling RefreshGrid or validating a row before Run fails when ColString.Item is read.
    ''' </summary>
    Private ColString As Collection = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Public Interface "
    ''' <summary>
    ''' Hidden keeps the designer from writing this value into InitializeComponent. The property
    ''' just passes through to the caption of gcPlanMaterial, whose Text also appears in SaveGrid's
    ''' error message.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property GridCaptionShow As Boolean
        Get
            Return gcPlanMaterial.ShowCaption
        End Get
        Set(value As Boolean)
            gcPlanMaterial.ShowCaption = value
        End Set
    End Property

    ''' <summary>
    ''' Only stores state and loads strings. Nothing is shown until RefreshGrid is called.
    ''' </summary>
    Public Sub Run(pTyp As String, pIdKopf As Integer, pIdAclOrg As Integer)
        strTyp = pTyp
        Id_Kopf = pIdKopf
        Id_AclOrg = pIdAclOrg
        ColString = WfpLocCore.C_Loc.LoadColString(0, "11,511,3108,3143,2698,735,683,682,3731", "")
        WfpLocCore.C_Loc.LoadFormStrings(Me, "ucOBRINO_GridMaterial", True)
    End Sub

    ''' <summary>
    ''' The flag is inverted: passing True makes the grid read-only, and False makes it editable.
    ''' The ID column's AllowFocus set here overrides the False that RefreshGrid gives it, so
    ''' whichever of the two runs last decides.
    ''' </summary>
    Public Sub EnableButtons(Value As Boolean)
        gvMaterial.OptionsBehavior.Editable = Not Value

        If gvMaterial.Columns("ID") IsNot Nothing Then
            With gvMaterial.Columns("ID")
                .OptionsColumn.AllowEdit = Not Value
                .OptionsColumn.AllowFocus = Not Value
                .OptionsColumn.ReadOnly = Not Value
            End With
        End If
    End Sub

    Public Sub RefreshGrid()
        Dim strSQL As String

        ' "VV" selects the OBRINO_VOLLZUG_MATERIAL stored procedure. Any other value, including
        ' Nothing, falls back to the OBRINO_KOPF_MATERIAL one.
        Select Case strTyp
            Case "VV"
                gcMaterial.DataSource = Table("wfp_OBRINO_VOLLZUG_MATERIAL_SEL", {ParBindInt32("pID_OBRINO_KOPF", Id_Kopf)})
            Case Else
                gcMaterial.DataSource = Table("wfp_OBRINO_KOPF_MATERIAL_SEL", {ParBindInt32("pID_OBRINO_KOPF", Id_Kopf)})
        End Select

        With gvMaterial

            ' Columns come from whatever the data source returns. Only the field names listed
            ' below stay visible. All others are hidden and also removed from the customization
            ' form, so users cannot bring them back.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName

                    Case "ID"
                        .Columns(i).Caption = ColString.Item("11")

                        ' The ID cell is turned into a delete button bound to ButtonDeleteClick.
                        ' Focus and tab stop are switched off so the user cannot type into the key
                        ' column.
                        .Columns(i).ColumnEdit = FormatButtonEdit("DELETE", Function() ButtonDeleteClick())
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).OptionsColumn.TabStop = False

                    Case "LDNR"
                        .Columns(i).Caption = ColString.Item("3143")
                        ColumnDisabled(.Columns(i))

                    Case "ID_WARENKATALOG"
                        .Columns(i).Caption = ColString.Item("735")
                        ' Builds the lookup list from catalog entries whose UNZULASSIG is null or
                        ' 0, plus the ACL condition for the organisation. The "0" prefix turns an
                        ' organisation of 12 into "012", which still reads as 12. The lookup shows
                        ' NUMMER but stores the catalog ID.
                        strSQL = "" &
                            " SELECT WARENKATALOG.ID, T_WAREN_GR.LANG [Gr], WARENKATALOG.NUMMER, " &
                            " WARENKATALOG.LANG, WARENKATALOG.BEZEICHNUNG, T_ME.KURZ [ME] " &
                            "  FROM WARENKATALOG " &
                            " LEFT JOIN T_WAREN_GR ON T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR " &
                            "LEFT JOIN T_ME ON T_ME.ID = WARENKATALOG.ID_T_ME " &
                            " WHERE ISNULL(WARENKATALOG.UNZULASSIG, 0) = 0 " &
                            ACL("WARENKATALOG", "0" & Id_AclOrg) &
                            " ORDER BY WARENKATALOG.LDNR, WARENKATALOG.NUMMER  "
                        .Columns(i).ColumnEdit = FormatLookUpGridEdit(Table(strSQL), "NUMMER")

                    Case "WARENKATALOG_LANG"
                        .Columns(i).Caption = ColString.Item("682")
                        ColumnDisabled(.Columns(i))

                    Case "WARENKATALOG_BEZEICHNUNG"
                        .Columns(i).Caption = ColString.Item("683")
                        ColumnDisabled(.Columns(i))

                    Case "MENGE"
                        .Columns(i).Caption = ColString.Item("3108")
                        .Columns(i).ColumnEdit = FormatColNum("#####,##0.00")

                    Case "T_ME_KURZ"
                        .Columns(i).Caption = ColString.Item("511")
                        ColumnDisabled(.Columns(i))

                    Case "BEMERKUNG"
                        .Columns(i).Caption = ColString.Item("3731")
                        .Columns(i).ColumnEdit = FormatColText(500)

                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gcMaterial.ForceInitialize()

        gvMaterial.OptionsSelection.EnableAppearanceFocusedCell = False


    End Sub


    Public Function SaveGrid() As Boolean

        ' Posts any value still in an open editor, so the loops below see what the user last
        ' typed.
        gvMaterial.CloseEditor()

        Dim strSQL As String
        Dim lList As List(Of String)
        Dim strOBRINO_TABLE As String

        ' Validates every data row before writing anything. Rows without a DataRow are skipped.
        ' The first row that fails shows the error and stops the save with no database change.
        For i As Integer = 0 To gvMaterial.RowCount - 1
            Dim rowIndex As Integer = gvMaterial.GetRowHandle(i)
            If Not gvMaterial.GetDataRow(rowIndex) Is Nothing Then
                If Not ValidDataRow(rowIndex) Then
                    Meldung("FE-G1-39{" & gcPlanMaterial.Text & vbCrLf & "}", Fehler, "", "")
                    Return False
                End If
            End If
        Next

        ' An empty grid means every line of this header was removed, so all of them are deleted
        ' directly instead of running a MERGE.
        If gvMaterial.DataRowCount = 0 Then
            Select Case strTyp
                Case "VV"
                    strSQL = "DELETE FROM OBRINO_VOLLZUG_MATERIAL WHERE ID_OBRINO_KOPF = " & Id_Kopf
                Case Else
                    strSQL = "DELETE FROM OBRINO_KOPF_MATERIAL WHERE ID_OBRINO_KOPF = " & Id_Kopf
            End Select
            Table(strSQL)

        Else
            lList = New List(Of String)

            For i As Integer = 0 To gvMaterial.RowCount - 1
                Dim rowIndex As Integer = gvMaterial.GetRowHandle(i)
                If Not gvMaterial.GetDataRow(rowIndex) Is Nothing Then
                    ' Builds one literal SELECT per row for the MERGE source. An empty ID becomes
                    ' "0", so a new row has ID 0 and is inserted, while ID 57 becomes "057", i.e.
                    ' 57, and matches its existing row. Empty values become NULL, single quotes in
                    ' BEMERKUNG are doubled, and a decimal comma is turned into a point, so "12,5"
                    ' is sent as 12.5.
                    lList.Add("SELECT 0" & gvMaterial.GetRowCellValue(rowIndex, "ID").ToString + " ID," &
                              Id_Kopf & " ID_KOPF," &
                              If(gvMaterial.GetRowCellValue(rowIndex, "BEMERKUNG").ToString = "", "NULL", "'" & Replace(gvMaterial.GetRowCellValue(rowIndex, "BEMERKUNG").ToString, "'", "''") & "'") & " BEMERKUNG," &
                              If(gvMaterial.GetRowCellValue(rowIndex, "MENGE").ToString = "", "NULL", Replace(gvMaterial.GetRowCellValue(rowIndex, "MENGE").ToString, ",", ".")) & " MENGE," &
                              If(gvMaterial.GetRowCellValue(rowIndex, "ID_WARENKATALOG").ToString = "", "NULL", Replace(gvMaterial.GetRowCellValue(rowIndex, "ID_WARENKATALOG").ToString, ",", ".")) & " ID_WARENKATALOG," &
                              String.Format("{0} ID_ACL,{1} ID_USERS, {1} ID_USERS_ANDERUNG, {2} DATUM, {2} DATUM_ANDERUNG   ", LanviVo.C_SharedData.ID_ACL, LanviVo.C_SharedData.ID_User, "GETDATE()"))
                End If
            Next

            If lList.Count > 0 Then
                Dim strValues As String = String.Join(" UNION ALL ", lList.ToList)

                Select Case strTyp
                    Case "VV"
                        strOBRINO_TABLE = "OBRINO_VOLLZUG_MATERIAL"
                    Case Else
                        strOBRINO_TABLE = "OBRINO_KOPF_MATERIAL"
                End Select

                ' The CTE limits the target to this header's rows, so WHEN NOT MATCHED BY Source
                ' deletes only lines of this header that are no longer in the grid. Matched rows
                ' change only BEMERKUNG, MENGE and ID_WARENKATALOG and record the changing user.
                ' New rows also get the creating user and creation date.
                ExecuteSQL(" " &
                   "WITH T AS ( " &
                   "SELECT  ID, ID_OBRINO_KOPF ID_KOPF , MENGE,ID_WARENKATALOG ,BEMERKUNG,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG  " &
                   "FROM " & strOBRINO_TABLE & " WHERE ID_OBRINO_KOPF = 0" & Id_Kopf & " " &
                   ")  " &
                   "MERGE T AS target " &
                   "USING ( " & strValues & " " &
                   ") AS Source  " &
                   " ON (target.ID_KOPF = Source.ID_KOPF AND target.ID = Source.ID ) " &
                   " WHEN NOT MATCHED BY target THEN " &
                   " INSERT ( ID_KOPF , MENGE,ID_WARENKATALOG ,BEMERKUNG,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ) VALUES ( ID_KOPF,MENGE,ID_WARENKATALOG ,BEMERKUNG,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG  ) " &
                   " WHEN MATCHED  THEN " & " " &
                    "UPDATE SET " &
                    " target.BEMERKUNG = Source.BEMERKUNG ," &
                    " target.MENGE = Source.MENGE ," &
                    " target.ID_WARENKATALOG = Source.ID_WARENKATALOG ," &
                    "target.ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User & ", target.DATUM_ANDERUNG = GETDATE() " & " WHEN NOT MATCHED BY Source  THEN   DELETE; ")

                ' Renumbers LDNR from 1 for this header, ordered by ID and then LDNR. If IDs 4, 9
                ' and 15 remain, they get LDNR 1, 2 and 3, so any gaps left by deleted rows are
                ' closed.
                ExecuteSQL("UPDATE  " & strOBRINO_TABLE & " SET " &
                           " LDNR= A.ROWNUM  FROM " & strOBRINO_TABLE & "  W " &
                           " INNER JOIN ( " &
                           "SELECT row_number() OVER ( ORDER BY LW.ID, LW.LDNR  ) AS ROWNUM, LW.ID" & vbTab & "FROM  " & strOBRINO_TABLE &
                           " LW" & vbTab & "WHERE ID_OBRINO_KOPF = 0" & Id_Kopf & ") A ON W.ID = a.ID   " &
                           "WHERE W.ID_OBRINO_KOPF =0" & Id_Kopf)

            End If
        End If
        Return True
    End Function
#End Region

#Region " Button und TextEdit "

    ''' <summary>
    ''' Acts only when the grid is editable. A negative row handle is the new-item row, which has
    ''' nothing to delete, so its pending edit is cancelled instead. The result is returned as
    ''' Object, True when something was done.
    ''' </summary>
    Private Function ButtonDeleteClick()
        Dim retValue As Object = False
        If gvMaterial.OptionsBehavior.Editable Then
            If gvMaterial.FocusedRowHandle < 0 Then
                gvMaterial.CloseEditor()
                gvMaterial.CancelUpdateCurrentRow()
                retValue = True
            Else
                gvMaterial.DeleteRow(gvMaterial.FocusedRowHandle)
                retValue = True
            End If
        End If

        Return retValue
    End Function

    ' Validiert Mussfelder in Grid
    Private Function ValidDataRow(rowIndex As Integer) As Boolean

        ' Defaults to True, so a row passes when the MENGE and ID_WARENKATALOG columns are missing
        ' from the view.
        ValidDataRow = True

        For j As Integer = 0 To gvMaterial.Columns.Count - 1
            Select Case gvMaterial.Columns(j).FieldName
                Case "MENGE", "ID_WARENKATALOG"
                    ' An empty MENGE or ID_WARENKATALOG marks that column with the error text and
                    ' rejects the row. Only the first empty field found is reported.
                    If gvMaterial.GetRowCellValue(rowIndex, gvMaterial.Columns(j).FieldName) Is Nothing OrElse
                                    gvMaterial.GetRowCellValue(rowIndex, gvMaterial.Columns(j).FieldName).ToString = "" Then
                        gvMaterial.SetColumnError(gvMaterial.Columns(j), ColString.Item("2698"))
                        Return False
                    End If

            End Select
        Next


    End Function
#End Region

#Region " Grid"


    Private Sub gvMaterial_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles gvMaterial.InvalidRowException
        ' NoAction suppresses the grid's own error dialog after ValidateRow fails. The row stays
        ' in edit mode and the column error set by ValidDataRow remains the only sign of the
        ' problem.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    'Validiert alle Mussfelder im Grid
    Private Sub gvMaterial_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles gvMaterial.ValidateRow
        e.Valid = ValidDataRow(e.RowHandle)
    End Sub

    Private Sub gvMaterial_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvMaterial.CellValueChanged
        Select Case e.Column.FieldName
            Case "MENGE", "ID_WARENKATALOG"
                ' Posting the row at once runs ValidateRow. Choosing a catalog entry also fills
                ' that entry's text and unit columns in the focused row.
                gvMaterial.UpdateCurrentRow()
                If e.Column.FieldName = "ID_WARENKATALOG" AndAlso e.Value.ToString <> "" Then
                    PreloadFromWaren(e.Value.ToString)
                End If
        End Select

    End Sub
    Private Sub gvMaterial_InitNewRow(sender As Object, e As InitNewRowEventArgs) Handles gvMaterial.InitNewRow

        ' Proposes the next LDNR as the highest existing value plus one: with 1, 2 and 5 present,
        ' the new row gets 6, and an empty grid starts at 1. SaveGrid renumbers everything anyway,
        ' so this number is provisional.
        Dim lList = New List(Of Integer)
        For i As Integer = 0 To gvMaterial.DataRowCount - 1
            Dim rowIndex As Integer = gvMaterial.GetRowHandle(i)
            If Not gvMaterial.GetDataRow(rowIndex) Is Nothing Then
                If gvMaterial.GetRowCellValue(i, "LDNR").ToString <> "" Then lList.Add("0" & gvMaterial.GetRowCellValue(i, "LDNR"))
            End If
        Next

        If lList.Count = 0 Then
            gvMaterial.SetRowCellValue(e.RowHandle, "LDNR", 1)
        Else
            gvMaterial.SetRowCellValue(e.RowHandle, "LDNR", lList.Max + 1)
        End If
    End Sub

    Private Sub gvMaterial_ShownEditor(sender As Object, e As EventArgs) Handles gvMaterial.ShownEditor
        Dim view As GridView = TryCast(sender, GridView)
        ' In the new-item row, marking the editor as modified makes the grid post its value on
        ' close even when the user typed nothing.
        If view.IsNewItemRow(view.FocusedRowHandle) Then view.ActiveEditor.IsModified = True
    End Sub

    Private Sub gCMaterial_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gcMaterial.ProcessGridKey
        ' Pressing Ctrl alone in an editable ID_WARENKATALOG cell opens the catalog search,
        ' starting from the current row's catalog ID. The new-item row starts with an empty value.
        If e.KeyCode = Keys.ControlKey AndAlso e.Control = True Then
            If gvMaterial.Editable AndAlso gvMaterial.FocusedColumn.FieldName = "ID_WARENKATALOG" Then
                Dim strWARENKATALOG As String = ""
                If gvMaterial.FocusedRowHandle >= 0 Then
                    strWARENKATALOG = gvMaterial.GetDataRow(gvMaterial.FocusedRowHandle).Item("ID_WARENKATALOG").ToString
                End If

                If New F_WarenKatalog_Suchen().Run(True, Id_AclOrg, strWARENKATALOG, 0) Then
                    ' The value is written to the cell only when it is a positive ID that exists
                    ' in WARENKATALOG. Begin/EndDataUpdate wrap the write so the grid updates
                    ' once.
                    If CInt("0" & strWARENKATALOG) > 0 Then
                        If Table("SELECT ID,KURZ, BEZEICHNUNG,ID_T_ME " &
                            "FROM WARENKATALOG " &
                            "WHERE ID=0" & strWARENKATALOG & "").Rows.Count > 0 Then

                            With gvMaterial
                                .BeginDataUpdate()

                                .SetRowCellValue(.FocusedRowHandle, .FocusedColumn, CInt(strWARENKATALOG))

                                .EndDataUpdate()

                            End With
                        End If
                    End If

                    ' Runs whenever the search returns True, even when nothing was written. An
                    ' empty value queries ID 0, and if no row is found, the three dependent
                    ' columns are cleared.
                    PreloadFromWaren(strWARENKATALOG)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Always writes to the focused row, so callers must leave the edited row focused. A found
    ''' catalog entry copies LANG, BEZEICHNUNG and the unit KURZ into the display-only columns. If
    ''' no entry is found, all three are set to DBNull. RefreshRow then redraws the row.
    ''' </summary>
    Private Sub PreloadFromWaren(ID_WarenKatalog As String)

        Dim tb As DataTable = Table("SELECT WARENKATALOG.ID,WARENKATALOG.LANG, WARENKATALOG.BEZEICHNUNG, T_ME.KURZ T_ME_KURZ FROM WARENKATALOG " &
                                " LEFT JOIN T_ME ON T_ME.ID = WARENKATALOG.ID_T_ME " &
                                " WHERE WARENKATALOG.ID=0" & ID_WarenKatalog)
        If tb.Rows.Count > 0 Then

            gvMaterial.SetRowCellValue(gvMaterial.FocusedRowHandle, "WARENKATALOG_LANG", tb.Rows(0).Item("LANG"))
            gvMaterial.SetRowCellValue(gvMaterial.FocusedRowHandle, "WARENKATALOG_BEZEICHNUNG", tb.Rows(0).Item("BEZEICHNUNG"))
            gvMaterial.SetRowCellValue(gvMaterial.FocusedRowHandle, "T_ME_KURZ", tb.Rows(0).Item("T_ME_KURZ"))

        Else
            gvMaterial.SetRowCellValue(gvMaterial.FocusedRowHandle, "WARENKATALOG_LANG", DBNull.Value)
            gvMaterial.SetRowCellValue(gvMaterial.FocusedRowHandle, "WARENKATALOG_BEZEICHNUNG", DBNull.Value)
            gvMaterial.SetRowCellValue(gvMaterial.FocusedRowHandle, "T_ME_KURZ", DBNull.Value)

        End If

        tb = Nothing

        gvMaterial.RefreshRow(gvMaterial.FocusedRowHandle)

    End Sub

#End Region
End Class
