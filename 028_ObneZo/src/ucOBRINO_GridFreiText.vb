' Shows, edits and saves the list of selectable entries attached to one header record, in one of
' two variants: "VV" or any other type. Run must come first, because it sets the header and
' measure IDs and the localized strings that RefreshGrid and SaveGrid use. RefreshGrid binds the
' grid and configures its columns. Grid events keep each row's long text in step with its chosen
' entry. SaveGrid validates every row and then syncs the stored rows of that header with the grid
' in one MERGE.
Imports LanviVo.C_MssgBox
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns


Public Class ucOBRINO_GridFreiText
    Dim strTyp As String
    Dim Id_Kopf As Integer = 0
    Dim Id_AclOrg As Integer = 0
    Dim Id_Massnahme As Integer = 0
    Dim ColString As Collection = Nothing

    ''' <summary>
    ''' Stores the context for later calls and looks up the header's measure ID, which filters the
    ''' entry lookup in RefreshGrid. The "0" prefix in the WHERE clause turns an ID of 42 into
    ''' "042", which SQL reads as 42.
    ''' </summary>
    Public Sub Run(pTyp As String, pIdOBRINO_KOPF As Integer, pIdAclOrg As Integer)

        strTyp = pTyp
        Id_Kopf = pIdOBRINO_KOPF
        Id_AclOrg = pIdAclOrg

        ColString = MidetorLocCore.C_Loc.LoadColString(0, "11,3726,2698,3730,3731,3732", "")

        MidetorLocCore.C_Loc.LoadFormStrings(Me, Me.Name, True)

        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID_T_OBRINO_MASSNAHMEN from OBRINO_KOPF WHERE ID =0" & Id_Kopf)
        If dt.Rows.Count > 0 Then
            ' Prefixing "0" turns an empty value into "0", so a header without a measure gives 0,
            ' and "7" gives "07", which is 7.
            Id_Massnahme = CInt("0" & dt.Rows(0)("ID_T_OBRINO_MASSNAHMEN").ToString)
        End If
        dt = Nothing

    End Sub

    ''' <summary>
    ''' The flag is inverted: True makes the grid and the ID column read-only, and False makes them
    ''' editable.
    ''' </summary>
    Public Sub EnableButtons(ByVal Value As Boolean)
        gvFreiText.OptionsBehavior.Editable = Not Value

        If gvFreiText.Columns("ID") IsNot Nothing Then
            With gvFreiText.Columns("ID")
                .OptionsColumn.AllowEdit = Not Value
                .OptionsColumn.AllowFocus = Not Value
                .OptionsColumn.ReadOnly = Not Value
            End With
        End If
    End Sub

    Public Sub RefreshGrid()

        ' "VV" loads from the enforcement procedure. Every other type loads from the
        ' free-selection procedure, and SaveGrid picks the target table the same way.
        Select Case strTyp
            Case "VV"
                gcFreiText.DataSource = DorlaVex.C_Data.Table("midetor_OBRINO_KOPF_VOLLZUG_MEHRFACHAUSWAHL_SEL",
                    DorlaVex.C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_Kopf))
            Case Else
                gcFreiText.DataSource = DorlaVex.C_Data.Table("midetor_OBRINO_KOPF_FREIE_MEHRFACHAUSWAHL_SEL",
                    DorlaVex.C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_Kopf))
        End Select

        With gvFreiText
            Dim i As Integer

            ' Columns are matched by field name, so any column the procedure returns beyond the
            ' four known ones is hidden and kept out of the customization form.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName

                    Case "ID"
                        .Columns(i).Caption = ColString.Item("11") ' Immer bei ID
                        ' The ID column becomes a delete button wired to ButtonDeleteClick.
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatButtonEdit("DELETE", Function() ButtonDeleteClick())
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).OptionsColumn.TabStop = False
                    Case "ID_T_OBRINO_FREIE_MEHRFACHAUSWAHL"
                        .Columns(i).Caption = ColString.Item("3732")

                        ' Only entries that are allowed and belong to the header's measure are
                        ' offered. With Id_Massnahme = 0 the filter reads "=00".
                        Dim dt As DataTable = DorlaVex.C_Data.Table(" SELECT T.ID, T.KURZ, T.LANG " &
                    " FROM T_OBRINO_FREIE_MEHRFACHAUSWAHL T " &
                    " WHERE ISNULL(T.UNZULASSIG, 0) = 0 " &
                    " AND ID_T_OBRINO_MASSNAHMEN =0" & Id_Massnahme &
                    " ORDER BY T.LDNR, T.ID  ")

                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpGridEdit(dt, "KURZ")
                    Case "T_OBRINO_FREIE_MEHRFACHAUSWAHL_LANG"
                        .Columns(i).Caption = ColString.Item("3730")
                        ' The long text is shown read-only; PreloadData fills it whenever the
                        ' chosen entry changes.
                        JalviVia.C_GridDX.ColumnDisabled(.Columns(i))
                    Case "BEMERKUNG"
                        .Columns(i).Caption = ColString.Item("3731")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColText(500)
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select

            Next i
        End With

        gcFreiText.ForceInitialize()
        gvFreiText.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub
    Public Function SaveGrid() As Boolean
        ' Closing the editor first commits a value still being typed, so validation and the saved
        ' values see it.
        gvFreiText.CloseEditor()

        For i As Integer = 0 To gvFreiText.RowCount - 1
            Dim rowHandle = gvFreiText.GetRowHandle(i)
            If gvFreiText.GetDataRow(rowHandle) IsNot Nothing Then
                ' The first row that fails validation shows a warning and aborts the save before
                ' anything is written.
                If Not ValidDataRow(rowHandle) Then
                    LanviVo.C_MssgBox.Meldung("FE-G1-39{" & gcPlanFreiText.Text & vbCrLf & "}", LanviVo.ucMssgBoxTyp.Warning, "", "")

                    Return False
                End If
            End If
        Next

        ' With no data rows left, every stored row of this header in the type's table is deleted.
        If gvFreiText.DataRowCount = 0 Then
            Select Case strTyp
                Case "VV"
                    DorlaVex.C_Data.Table("DELETE FROM OBRINO_KOPF_VOLLZUG_MEHRFACHAUSWAHL WHERE ID_OBRINO_KOPF = " & Id_Kopf)
                Case Else
                    DorlaVex.C_Data.Table("DELETE FROM OBRINO_KOPF_FREIE_MEHRFACHAUSWAHL WHERE ID_OBRINO_KOPF = " & Id_Kopf)
            End Select
        Else
            ' Die Gwerte sammlen
            Dim valueStrings As New List(Of String)

            For i As Integer = 0 To gvFreiText.RowCount - 1
                Dim rowHandle = gvFreiText.GetRowHandle(i)
                If gvFreiText.GetDataRow(rowHandle) IsNot Nothing Then
                    ' Die Werte sammlen
                    valueStrings.Add("SELECT " & SqlNumber(gvFreiText.GetRowCellValue(rowHandle, "ID"), "0") & " ID," & Id_Kopf &
                        " ID_KOPF," &
                        If(gvFreiText.GetRowCellValue(rowHandle, "BEMERKUNG").ToString = "", "NULL", "'" & Replace(gvFreiText.GetRowCellValue(rowHandle, "BEMERKUNG").ToString, "'", "''") & "'") & " BEMERKUNG," &
                        SqlNumber(gvFreiText.GetRowCellValue(rowHandle, "ID_T_OBRINO_FREIE_MEHRFACHAUSWAHL"), "NULL") & " ID_T_OBRINO_FREIE_MEHRFACHAUSWAHL," &
                        $"{LanviVo.C_SharedData.ID_ACL} ID_ACL,{LanviVo.C_SharedData.ID_User} ID_USERS, {LanviVo.C_SharedData.ID_User} ID_USERS_ANDERUNG, {"GETDATE()"} DATUM, {"GETDATE()"} DATUM_ANDERUNG   ")
                End If
            Next


            If valueStrings.Count > 0 Then

                Dim values As String = String.Join(" UNION ALL ", valueStrings.ToList)

                Dim strTBL As String
                Select Case strTyp
                    Case "VV"
                        strTBL = "OBRINO_KOPF_VOLLZUG_MEHRFACHAUSWAHL"
                    Case Else
                        strTBL = "OBRINO_KOPF_FREIE_MEHRFACHAUSWAHL"
                End Select

                ' The CTE limits the target to this header, so "not matched by source" deletes
                ' only this header's rows. Example: the DB holds IDs 5 and 8 and the grid holds 5
                ' and a new row. Row 5 is updated, the new row (ID 0) is inserted, and row 8 is
                ' deleted.
                DorlaVex.C_Data.ExecuteSQL(
                        " WITH T AS ( " &
                        "SELECT  ID, ID_OBRINO_KOPF ID_KOPF , ID_T_OBRINO_FREIE_MEHRFACHAUSWAHL ,BEMERKUNG,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG " &
                        " FROM " & strTBL & " WHERE ID_OBRINO_KOPF = 0" & Id_Kopf &
                        " ) " &
                        " MERGE T AS target" &
                        " USING ( " & values & " ) AS Source  " &
                        " ON (target.ID_KOPF = Source.ID_KOPF AND target.ID = Source.ID ) " &
                        " WHEN NOT MATCHED BY target THEN " &
                        " INSERT ( ID_KOPF , ID_T_OBRINO_FREIE_MEHRFACHAUSWAHL ,BEMERKUNG,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG ) " &
                        "VALUES ( ID_KOPF,ID_T_OBRINO_FREIE_MEHRFACHAUSWAHL ,BEMERKUNG,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG  ) " &
                        " WHEN MATCHED  THEN " &
                        " UPDATE SET  target.BEMERKUNG = Source.BEMERKUNG , target.ID_T_OBRINO_FREIE_MEHRFACHAUSWAHL = Source.ID_T_OBRINO_FREIE_MEHRFACHAUSWAHL ,target.ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User & ", target.DATUM_ANDERUNG = GETDATE() " &
                        " WHEN NOT MATCHED BY Source " &
                        " THEN  " &
                        " DELETE; "
                        )

            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Acts only while the grid is editable. A negative focused handle means a new row not yet
    ''' added, so its pending edit is cancelled instead of deleting a row. Returns True only when
    ''' one of these actions ran.
    ''' </summary>
    Private Function ButtonDeleteClick()
        Dim retValue As Object = False

        If gvFreiText.OptionsBehavior.Editable Then
            If gvFreiText.FocusedRowHandle < 0 Then
                gvFreiText.CloseEditor()
                gvFreiText.CancelUpdateCurrentRow()
                retValue = True
            Else
                gvFreiText.DeleteRow(gvFreiText.FocusedRowHandle)
                retValue = True
            End If
        End If
        Return retValue
    End Function
    ''' <summary>
    ''' Despite its name, the parameter is a row handle. Only the entry column is checked: a missing
    ''' or empty value marks that column with an error and fails the row.
    ''' </summary>
    Private Function ValidDataRow(ByVal rowIndex As Integer) As Boolean
        Dim result = True

        For iCount As Integer = 0 To gvFreiText.Columns.Count - 1

            Select Case gvFreiText.Columns(iCount).FieldName
                Case "ID_T_OBRINO_FREIE_MEHRFACHAUSWAHL"
                    If gvFreiText.GetRowCellValue(rowIndex, gvFreiText.Columns(iCount).FieldName) Is Nothing OrElse gvFreiText.GetRowCellValue(rowIndex, gvFreiText.Columns(iCount).FieldName).ToString = "" Then
                        gvFreiText.SetColumnError(gvFreiText.Columns(iCount), ColString.Item("2698")) ' Bitte einen Wert angeben
                        result = False
                        Exit For
                    End If

            End Select

        Next
        Return result
    End Function

    Private Sub gvFreiText_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvFreiText.InvalidRowException
        ' NoAction suppresses the grid's default error dialog. The row stays invalid, and the
        ' column error set in ValidDataRow remains visible.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub
    Private Sub gvFreiText_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvFreiText.ValidateRow
        ' The same check SaveGrid uses stops the user from leaving an incomplete row.
        e.Valid = ValidDataRow(e.RowHandle)
    End Sub
    Private Sub gvFreiText_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvFreiText.CellValueChanged
        Select Case e.Column.FieldName
            Case "ID_T_OBRINO_FREIE_MEHRFACHAUSWAHL"
                ' The editor is closed so the new entry is committed before the focused row is
                ' updated from it.
                gvFreiText.CloseEditor()
                PreloadData(e.Value?.ToString)
        End Select
    End Sub


    ''' <summary>
    ''' Reads the long text of the chosen entry into the focused row. When no entry matches, the
    ''' cell is set to DBNull. An empty or missing ID is queried as 0.
    ''' </summary>
    Private Sub PreloadData(ID_Item As String)
        Dim dtDATA = DorlaVex.C_Data.Table("SELECT T_OBRINO_FREIE_MEHRFACHAUSWAHL.ID,T_OBRINO_FREIE_MEHRFACHAUSWAHL.KURZ, T_OBRINO_FREIE_MEHRFACHAUSWAHL.LANG FROM T_OBRINO_FREIE_MEHRFACHAUSWAHL " &
                                                                                      " WHERE T_OBRINO_FREIE_MEHRFACHAUSWAHL.ID=" & SqlNumber(ID_Item, "0"))

        If dtDATA.Rows.Count > 0 Then
            gvFreiText.SetRowCellValue(gvFreiText.FocusedRowHandle, "T_OBRINO_FREIE_MEHRFACHAUSWAHL_LANG", dtDATA.Rows(0)("LANG"))

        Else
            gvFreiText.SetRowCellValue(gvFreiText.FocusedRowHandle, "T_OBRINO_FREIE_MEHRFACHAUSWAHL_LANG", DBNull.Value)
        End If
        dtDATA = Nothing

        ' The row is redrawn so the read-only long text shows the new value at once.
        gvFreiText.RefreshRow(gvFreiText.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' Formats a value as an SQL numeric literal, or returns ifEmpty for Nothing, DBNull or an
    ''' empty string. The invariant culture keeps the decimal point, so 12.5 is written as "12.5"
    ''' and not "12,5".
    ''' </summary>
    Private Shared Function SqlNumber(value As Object, ifEmpty As String) As String
        If value Is Nothing OrElse IsDBNull(value) OrElse value.ToString = "" Then Return ifEmpty
        Return Convert.ToDecimal(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
