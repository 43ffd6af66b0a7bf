' Builds schema-change SQL for a table and its fields from the current editor values and test-runs
' it, along with handlers that keep the field editors consistent with one another. The check
' handler picks create, rename, add, alter or drop commands by comparing the editors with the
' focused grid row and with stored tags. It runs the result inside a transaction that is always
' rolled back. The data-type, checkbox, table-picker and field-name handlers set locks and values
' on each other, and each ends by calling CreateFKName so the derived key names follow every
' change. The shared state is bbiNeu.Tag ("NEW" for an unsaved field), IdGeoTypObject_TABLE (0 for
' an unsaved table) and FieldOrder, which is set by the table picker and read when a table key is
' added.
Imports DevExpress.XtraBars
Imports LanviVo

Partial Public Class F_A_GEO_TYP_OBJECT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiAbfragePrufen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbfragePrufen.ItemClick
        Dim zSQLbefehl As String = ""

        ' On any tab other than these two, the command stays empty and only the info message is
        ' shown.
        If xtcGeoTypObject.SelectedTabPage.Name = xtpKopf.Name Then
            If IdGeoTypObject_TABLE = 0 Then
                zSQLbefehl = c_geo_typ_object.CreateSQLcommandNewTable(uctTableNamePhysical_prefix.Value.ToString() + uctTableNamePhysical.Value.ToString())
            Else
                ' The Tag holds the name the table had when it was loaded, so a rename is
                ' generated only when the name was edited.
                If uctTableNamePhysical.Value <> uctTableNamePhysical.Tag Then
                    zSQLbefehl = c_geo_typ_object.CreateSQLcommandRenameTable(uctTableNamePhysical_prefix.Value.ToString() + uctTableNamePhysical.Value.ToString(), uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Tag, IdGeoTypObject_TABLE)
                Else
                    zSQLbefehl = ""
                End If

            End If
        ElseIf xtcGeoTypObject.SelectedTabPage.Name = xtpField.Name Then
            Dim zSQLbefehl_FK As String

            ' Refreshes both key names first, so the comparisons below see names derived from the
            ' current field and table.
            CreateFKName()
            ' The relation-table key is checked before the table key, and only the first matching
            ' branch produces a command. A key is added for a new field with a name, or for an
            ' existing field whose row has no stored key name.
            If (bbiNeu.Tag = "NEW" AndAlso uctFK_Name_T_GEO_TYP_RELTABLE.Value <> "") OrElse (bbiNeu.Tag = "" AndAlso uctFK_Name_T_GEO_TYP_RELTABLE.Value <> "" AndAlso gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE").ToString() = "") Then
                zSQLbefehl_FK = c_geo_typ_object.CreateSQLcommandAddFK(uctTableNamePhysical_prefix.Value + uctTableNamePhysical.Value, uctFieldNamePhysical.Value)
            ElseIf bbiNeu.Tag = "" AndAlso uctFK_Name_T_GEO_TYP_RELTABLE.Value <> "" AndAlso (gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE").ToString() <> "") AndAlso uctFK_Name_T_GEO_TYP_RELTABLE.Value <> gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE").ToString() Then
                ' The new name comes from the editor and the old name from the focused row.
                zSQLbefehl_FK = c_geo_typ_object.CreateSQLcommandRenameFK(uctFK_Name_T_GEO_TYP_RELTABLE.Value, gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE"))
            ElseIf bbiNeu.Tag = "" AndAlso uctFK_Name_T_GEO_TYP_RELTABLE.Value = "" AndAlso gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE").ToString() <> "" Then
                zSQLbefehl_FK = c_geo_typ_object.CreateSQLcommandDeleteFK(uctTableNamePhysical_prefix.Value + uctTableNamePhysical.Value, uctFieldNamePhysical.Value)
            ElseIf (bbiNeu.Tag = "NEW" AndAlso uctFkTabelleName.Value <> "") OrElse (bbiNeu.Tag = "" AndAlso uctFkTabelleName.Value <> "" AndAlso gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE").ToString() = "") Then


                zSQLbefehl_FK = c_geo_typ_object.CreateSQLcommandAddTabelleFK(uctTableNamePhysical_prefix.Value + uctTableNamePhysical.Value, uchTGeoTabelle.ValueLong, FieldOrder)
            ElseIf bbiNeu.Tag = "" AndAlso uctFkTabelleName.Value <> "" AndAlso (gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE").ToString() <> "") AndAlso uctFkTabelleName.Value <> gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE").ToString() Then
                zSQLbefehl_FK = c_geo_typ_object.CreateSQLcommandRenameFK(uctFkTabelleName.Value, gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE"))
            ElseIf bbiNeu.Tag = "" AndAlso uctFkTabelleName.Value = "" AndAlso (gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE").ToString() <> "") Then
                zSQLbefehl_FK = c_geo_typ_object.CreateSQLcommandDeleteTabelleFK(uctTableNamePhysical_prefix.Value + uctTableNamePhysical.Value, uchTGeoTabelle.ValueLong)
            Else
                zSQLbefehl_FK = ""
            End If
            If bbiNeu.Tag = "NEW" Then
                zSQLbefehl = c_geo_typ_object.CreateSQLcommandField(True, uctTableNamePhysical_prefix.Value + uctTableNamePhysical.Value, uctFieldNamePhysical.Value, uctDataType.Value, uccPflicht.ValueChecked)
            Else

                ' For an existing field, a rename and a definition change can both apply, so the
                ' rename is followed by two line breaks. The definition command is appended to it.
                If gvGeoTypObject.GetFocusedRowCellValue("FIELD_NAME_PHYSICAL") <> uctFieldNamePhysical.Value Then
                    zSQLbefehl = c_geo_typ_object.CreateSQLcommandRenameField(uctTableNamePhysical_prefix.Value + uctTableNamePhysical.Value, uctFieldNamePhysical.Value, gvGeoTypObject.GetFocusedRowCellValue("FIELD_NAME_PHYSICAL")) + ControlChars.NewLine + ControlChars.NewLine
                End If

                If gvGeoTypObject.GetFocusedRowCellValue("DATA_TYPE") <> uctDataType.Value _
                    Or gvGeoTypObject.GetFocusedRowCellValue("PFLICHT") <> uccPflicht.ValueChecked Then

                    zSQLbefehl += c_geo_typ_object.CreateSQLcommandField(False, uctTableNamePhysical_prefix.Value + uctTableNamePhysical.Value, uctFieldNamePhysical.Value, uctDataType.Value, uccPflicht.ValueChecked)
                End If

            End If
            ' A key command containing DROP goes before the field change, and any other key
            ' command goes after it. This way a key is dropped before its field changes, and a new
            ' field exists before a key is added on it.
            If zSQLbefehl_FK.Contains("DROP") Then
                If zSQLbefehl_FK <> "" Then zSQLbefehl = zSQLbefehl_FK + ControlChars.NewLine + ControlChars.NewLine + zSQLbefehl
            Else
                If zSQLbefehl_FK <> "" Then zSQLbefehl = zSQLbefehl + ControlChars.NewLine + ControlChars.NewLine + zSQLbefehl_FK
            End If
        End If
        ' Nothing changed, or a tab other than header and field is selected.
        If zSQLbefehl = "" Then
            C_mssgBox.Meldung("IN-GO-01", ucMssgBoxTyp.mInfo, "", "")
            Exit Sub
        End If
        DorlaVex.C_Data.BeginTransaction()
        Try
            DorlaVex.C_Data.ExecuteSQL(zSQLbefehl)
            LanviVo.C_MssgBox.Meldung("IN-GO-02", ucMssgBoxTyp.mInfo, "", "")
        Catch ex As Exception
            ' The database error text is passed inside braces to the error message.
            LanviVo.C_MssgBox.Meldung("FE-GO-03{" + ex.Message + "}", ucMssgBoxTyp.mError, "", "")
            DorlaVex.C_Data.Rollback()
            Exit Sub
        End Try
        ' A successful run is also rolled back, so the command is only tried out against the
        ' database and never kept.
        DorlaVex.C_Data.Rollback()
    End Sub

    Private Sub uctTableNamePhysical_ValueChanged() Handles uctTableNamePhysical.ValueChanged
        ' The label is bold while the physical table name is empty.
        If uctTableNamePhysical.Value = "" Then
            lcTableNamePhysical.Font = New Font(lcTableNamePhysical.Font.FontFamily, lcTableNamePhysical.Font.Size, FontStyle.Bold)
        Else
            lcTableNamePhysical.Font = New Font(lcTableNamePhysical.Font.FontFamily, lcTableNamePhysical.Font.Size, FontStyle.Regular)
        End If
    End Sub

    Private Sub uctDataType_ValuePressCtrl() Handles uctDataType.ValuePressCtrl
        Dim sql As String = "SELECT T_GEO_TYP_FIELD_DATA_TYPE.ID, T_GEO_TYP_FIELD_DATA_TYPE.LANG " _
                            + " FROM T_GEO_TYP_FIELD_DATA_TYPE" _
                            + " WHERE ISNULL(T_GEO_TYP_FIELD_DATA_TYPE.UNZULASSIG,0)=0" _
                            + " ORDER BY T_GEO_TYP_FIELD_DATA_TYPE.LDNR"
        ' The current text is mapped back to its ID so the lookup can open on that entry. An
        ' unknown text leaves the ID empty.
        Dim zID As String = ""
        Dim zTable As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM T_GEO_TYP_FIELD_DATA_TYPE WHERE LANG = '" + uctDataType.Value.Replace("'", "''") + "'")
        If zTable.Rows.Count > 0 Then
            zID = zTable.Rows(0)("ID").ToString()
        End If
        zTable = Nothing
        ' Only when the lookup returns True is zID read back as the chosen entry, and its LANG
        ' text is written into the editor.
        If C_Position.GridHelp(Me, uctDataType.ValueCaption, zID, sql) Then
            sql = "SELECT LANG FROM T_GEO_TYP_FIELD_DATA_TYPE WHERE ID = ( " + zID + ") "
            Dim zTable_1 As DataTable = DorlaVex.C_Data.Table(sql)
            uctDataType.Value = zTable_1.Rows(0)("LANG").ToString()
            zTable_1 = Nothing
        End If
        ' The dependent checkboxes are re-evaluated even when the lookup was cancelled. ENTER is
        ' then sent to the form.
        uctDataType_ValueChanged()
        SendKeys.Send("{ENTER}")
    End Sub

    Private Sub uccIst_FK_ValueChanged() Handles uccIst_FK.ValueChanged
        ' The two checkboxes exclude each other: checking one locks the other. Unchecking the key
        ' option also clears its type.
        uctFK_Typ_T_GEO_TYP_RELTABLE.ValueLock = Not uccIst_FK.ValueChecked
        uccIstTabelle.ValueLock = uccIst_FK.ValueChecked
        If uccIst_FK.ValueChecked = False Then uctFK_Typ_T_GEO_TYP_RELTABLE.Value = ""
        CreateFKName()
    End Sub

    Private Sub uccIst_Tabelle_ValueChanged() Handles uccIstTabelle.ValueChanged
        uchTGeoTabelle.ValueLock = Not uccIstTabelle.ValueChecked
        uccIst_FK.ValueLock = uccIstTabelle.ValueChecked
        ' A table key takes its field name from the table picker, so the field name is locked
        ' while this option is checked.
        uctFieldNamePhysical.ValueLock = uccIstTabelle.ValueChecked
        If uccIstTabelle.ValueChecked = False Then
            uchTGeoTabelle.ValueID = ""
            uchTGeoTabelle.Value = ""
            uchTGeoTabelle.ValueLong = ""
        End If

    End Sub

    Private Sub uctDataType_ValueChanged() Handles uctDataType.ValueChanged
        Dim zTab As DataTable = DorlaVex.C_Data.Table("SELECT IST_FK_T_GEO_TYP_RELTABLE FROM T_GEO_TYP_FIELD_DATA_TYPE WHERE LANG ='" + uctDataType.Value.Replace("'", "''") + "'")
        ' An unknown type counts the same as a type whose key flag is False. Both checkboxes are
        ' then unchecked and locked.
        If zTab.Rows.Count = 0 OrElse zTab.Rows(0)("IST_FK_T_GEO_TYP_RELTABLE") = False Then
            uccIst_FK.ValueChecked = False
            uccIst_FK.ValueLock = True
            uccIstTabelle.ValueChecked = False
            uccIstTabelle.ValueLock = True

        Else
            uccIst_FK.ValueLock = False
            uccIstTabelle.ValueLock = False
        End If
        zTab = Nothing
        ' The comparison ignores case and surrounding spaces, so " bit " also locks the mandatory
        ' flag and clears it.
        uccPflicht.ValueLock = uctDataType.Value.ToUpper.Trim = "BIT"
        If uccPflicht.ValueLock Then uccPflicht.ValueChecked = False
        ' Both checkbox handlers run again so their locks and the key name are set from the new
        ' checkbox states.
        uccIst_FK_ValueChanged()
        uccIst_Tabelle_ValueChanged()

    End Sub

    Private Sub uctFK_Typ_T_GEO_TYP_RELTABLE_ValueChanged() Handles uctFK_Typ_T_GEO_TYP_RELTABLE.ValueChanged
        ' A type that does not match any TYP row raises an error and keeps focus on the editor. A
        ' valid type rebuilds the key name.
        If Not (CheckTyp_T_GEO_TYP_RELTABLE()) Then
            C_mssgBox.Meldung("FE-G1-11{" + uctFK_Typ_T_GEO_TYP_RELTABLE.ValueCaption + "}", ucMssgBoxTyp.mError, "", "")
            uctFK_Typ_T_GEO_TYP_RELTABLE.Focus()
        Else
            CreateFKName()
        End If

    End Sub

    Private Sub uctFK_Typ_T_GEO_TYP_RELTABLE_ValuePressCtrl() Handles uctFK_Typ_T_GEO_TYP_RELTABLE.ValuePressCtrl

        ' Each TYP is listed once, represented by its lowest ID. UNZULASSIG = 0 leaves out rows
        ' where it is NULL.
        Dim sql As String = "  SELECT MIN(ID), TYP " _
                            + " FROM T_GEO_TYP_RELTABLE" _
                            + " WHERE UNZULASSIG = 0" _
                            + " GROUP BY TYP ORDER BY TYP"
        Dim zID As String = ""
        ' MIN without GROUP BY always returns one row. For an unknown type that row holds NULL, so
        ' zID becomes an empty string.
        Dim zTable As DataTable = DorlaVex.C_Data.Table("SELECT MIN(ID) AS ID FROM T_GEO_TYP_RELTABLE WHERE TYP =  '" + uctFK_Typ_T_GEO_TYP_RELTABLE.Value.Replace("'", "''") + "'")
        If zTable.Rows.Count > 0 Then
            zID = zTable.Rows(0)("ID").ToString()
        End If
        zTable = Nothing
        If C_Position.GridHelp(Me, uctFK_Typ_T_GEO_TYP_RELTABLE.ValueCaption, zID, sql) Then
            sql = "SELECT TYP FROM T_GEO_TYP_RELTABLE WHERE ID = ( " + zID + ") "
            Dim zTable_1 As DataTable = DorlaVex.C_Data.Table(sql)

            ' If the chosen ID no longer exists, the method returns before the editor is changed
            ' and before ENTER is sent.
            If zTable_1.Rows.Count = 0 Then Exit Sub

            uctFK_Typ_T_GEO_TYP_RELTABLE.Value = zTable_1.Rows(0)("TYP").ToString()

            CreateFKName()
            zTable_1 = Nothing
        End If
        SendKeys.Send("{ENTER}")
    End Sub

    'returns True if F_A_GEO_TYP_OBJECT.uctFK_Typ_T_GEO_TYP_RELTABLE ist zulant
    Private Function CheckTyp_T_GEO_TYP_RELTABLE()
        ' Returns True when at least one row has exactly this TYP. Quotes are doubled so the text
        ' stays one string literal.
        Dim zSQL As String = "SELECT TYP FROM T_GEO_TYP_RELTABLE WHERE TYP = '" + uctFK_Typ_T_GEO_TYP_RELTABLE.Value.Replace("'", "''") + "'"
        Dim zResult = True
        Dim zTable As DataTable = DorlaVex.C_Data.Table(zSQL)
        If zTable.Rows.Count = 0 Then
            zResult = False
        End If
        Return zResult
    End Function

    Private Function CheckTabelle()
        ' Returns True when a table with the picked name exists in any schema of the database.
        Dim zSQL As String = "SELECT INFORMATION_SCHEMA.TABLES.TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = '" + uchTGeoTabelle.ValueLong.Replace("'", "''") + "'"

        Dim zResult = True
        Dim zTable As DataTable = DorlaVex.C_Data.Table(zSQL)
        If zTable.Rows.Count = 0 Then
            zResult = False
        End If
        Return zResult
    End Function
    Private Sub CreateFKName()
        ' A relation-table key takes precedence over a table key. Each branch sets only its own
        ' name, and both names are cleared only when neither applies.
        If uccIst_FK.ValueChecked AndAlso uctFieldNamePhysical.Value <> "" AndAlso CheckTyp_T_GEO_TYP_RELTABLE() Then

            ' The first three characters of the field name are dropped. Prefix "GEO_", table
            ' "ROAD" and field "ID_TYPE" give "FK_GEO_ROAD_T_GEO_TYP_RELTABLE_TYPE". Math.Min
            ' keeps a field shorter than three characters from throwing, so "AB" gives an empty
            ' suffix.
            uctFK_Name_T_GEO_TYP_RELTABLE.Value = "FK_" + uctTableNamePhysical_prefix.Value + uctTableNamePhysical.Value + "_T_GEO_TYP_RELTABLE_" + uctFieldNamePhysical.Value.Substring(Math.Min(3, uctFieldNamePhysical.Value.Length))
        ElseIf uccIstTabelle.ValueChecked AndAlso uctFieldNamePhysical.Value <> "" AndAlso CheckTabelle() Then
            ' Prefix "GEO_", table "ROAD" and field "ID_STREET" give "FK_GEO_ROAD_ID_STREET".
            uctFkTabelleName.Value = "FK_" + uctTableNamePhysical_prefix.Value + uctTableNamePhysical.Value + "_" + uctFieldNamePhysical.Value
        Else
            uctFK_Name_T_GEO_TYP_RELTABLE.Value = ""
            uctFkTabelleName.Value = ""
        End If
    End Sub

    Private Sub uctFieldNamePhysical_ValueChanged() Handles uctFieldNamePhysical.ValueChanged
        CreateFKName()
    End Sub

    Private Sub gvGeoTypObject_RowCountChanged(sender As Object, e As EventArgs) Handles gvGeoTypObject.RowCountChanged
        ' sender is late-bound. A row handle that has no data row returns Nothing, and the editors
        ' are then left as they are.
        Dim dr = sender.GetDataRow(sender.FocusedRowHandle)
        If IsNothing(dr) = False Then
            gvGeoTypObject_FocusedRowChanged(gvGeoTypObject, Nothing)
        End If

    End Sub

    Private Sub uchTGeoTabelle_ValueChanged() Handles uchTGeoTabelle.ValueChanged
        ' Counts the fields of this table whose physical name already starts with ID_ followed by
        ' the picked table name.
        Dim zTable As DataTable = DorlaVex.C_Data.Table("SELECT COUNT(GEO_TYP_OBJECT_FIELD.FIELD_NAME_PHYSICAL) COUNT FROM GEO_TYP_OBJECT_FIELD" _
                + " WHERE ID_GEO_TYP_OBJECT_TABLE=" & IdGeoTypObject_TABLE & " AND GEO_TYP_OBJECT_FIELD.FIELD_NAME_PHYSICAL LIKE 'ID_" _
                + uchTGeoTabelle.ValueLong.Replace("'", "''") + "%'")

        ' No earlier field gives the plain name, so STREET becomes ID_STREET with an empty
        ' FieldOrder. Two earlier fields give ID_STREET_2 with FieldOrder "2". FieldOrder is later
        ' passed on when the table key is added.
        If zTable.Rows.Count > 0 AndAlso zTable.Rows(0)("COUNT").ToString() <> "0" Then

            FieldOrder = IIf(zTable.Rows(0)("COUNT").ToString() = "0", "", zTable.Rows(0)("COUNT").ToString())
            uctFieldNamePhysical.Value = uchTGeoTabelle.ValueLong + "_" + FieldOrder
        Else
            FieldOrder = ""
            uctFieldNamePhysical.Value = uchTGeoTabelle.ValueLong
        End If
        zTable = Nothing
        uctFieldNamePhysical.Value = "ID_" + uctFieldNamePhysical.Value

        CreateFKName()
    End Sub
End Class
