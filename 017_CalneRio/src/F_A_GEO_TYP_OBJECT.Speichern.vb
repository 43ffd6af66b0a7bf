' Saves the table or the field currently edited on this form, choosing the path by the selected
' tab page. Each path checks the form first: required controls, then the physical name's
' characters. It then builds DDL text through c_geo_typ_object and runs it with the metadata
' writes inside one C_Data transaction, which is committed at the end or rolled back on the first
' exception. State shared across saves: IdGeoTypObject_TABLE (0 means the table has not been
' created yet), uctTableNamePhysical.Tag (the last saved physical name, without prefix) and
' bbiNeu.Tag ("NEW" for a field insert, "" for an edit). After a successful save the grid is
' refreshed and bolChange is set.
Imports LanviVo
Imports DorlaVex
Imports ValvaLia
Imports ObraBex
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Microsoft.Data.SqlClient
Imports System.Data
Imports DevExpress.XtraBars

Partial Public Class F_A_GEO_TYP_OBJECT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Save handler. A failed check, a No answer or a database error leaves through Exit Sub, so
    ''' the focus change and bolChange at the end run only after a save got through or when neither
    ''' tab matched.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Holds the GEO_TYP_OBJECT_FIELD row ID, either returned by the insert procedure or read
        ' from the focused grid row, so RefreshGrid can return to that row.
        Dim id As Integer
        Dim strSQL As String = ""

        ' Only the head tab and the field tab are handled; on any other tab nothing is saved, and
        ' the method goes straight to the focus change and bolChange.
        Select Case xtcGeoTypObject.SelectedTabPage.Name
            Case xtpKopf.Name
                ' A False result ends the save before any validation or database work.
                If LanviVo.C_Layout.RequiredCheckDX("", Me.gcKopf) = False Then
                    Exit Sub
                End If
                ' Only ASCII letters, digits and underscore may appear, because the name is pasted
                ' into DDL. The first other character ends the save; for example, "road-2" stops
                ' at '-'.
                For Each chrSign As Char In uctTableNamePhysical.Value.ToCharArray

                    If (chrSign >= "a" And chrSign <= "z") Or (chrSign >= "A" And chrSign <= "Z") Or (chrSign >= "0" And chrSign <= "9") Or chrSign = "_" Then

                    Else
                        C_MssgBox.Meldung("FE-GO-06{" & uctTableNamePhysical.Value & "}", ucMssgBoxTyp.Fehler)
                        uctTableNamePhysical.Focus()
                        Exit Sub
                    End If
                Next


                ' 0 means no table row exists yet, so the table is created; otherwise the saved
                ' table is renamed and its metadata updated.
                If Me.IdGeoTypObject_TABLE = 0 Then
                    ' The physical name is always the prefix control's value followed by the name
                    ' control's value; prefix "ab_" and name "road" give "ab_road".
                    strSQL = c_geo_typ_object.CreateSQLcommandNewTable(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value)

                    ' The CREATE and the insert procedure run between BeginTransaction and Commit,
                    ' so an exception in either reaches the Rollback below.
                    C_Data.BeginTransaction()

                    Try
                        C_Data.ExecuteSQL(strSQL)
                        ' The procedure's result (row 0, column 0) becomes IdGeoTypObject_TABLE,
                        ' so the next save of this tab takes the rename branch. The physical-name
                        ' parameter gets 4 more than the control's maximum length because the
                        ' prefix is concatenated in front. An empty Bemerkung is sent as Nothing.
                        Me.IdGeoTypObject_TABLE = C_Data.Table("wfp_GEO_TYP_OBJECT_TABLE_INS", New SqlParameter() _
                     {C_Data.ParBindNVarCh("TABLE_NAME_LOGIC", uctTableNameLogic.ValueMaxLenght, uctTableNameLogic.Value),
                      C_Data.ParBindNVarCh("TABLE_NAME_PHYSICAL", uctTableNamePhysical.ValueMaxLenght + 4, uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value),
                      C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                      C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                      C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User),
                      C_Data.ParBindNVarCh("BEMERKUNG", ucrBemerkungKopf.ValueMaxLenght, If(ucrBemerkungKopf.Value <> "", ucrBemerkungKopf.Value, Nothing))}).Rows(0).Item(0)

                        C_Data.Commit()
                    Catch ex As Exception
                        C_MssgBox.Meldung("FE-GO-05{" & ex.Message & "}", ucMssgBoxTyp.Fehler)
                        C_Data.Rollback()
                        Exit Sub
                    End Try



                    ' Runs after Commit, so a failure here is not undone by the rollback above. It
                    ' writes LDNR and BEMERKUNG, which the insert procedure did not receive, plus
                    ' the change user and the text "GETDATE()".
                    LanviVo.C_Layout.ExecuteFormatSQL("GEO_TYP_OBJECT_TABLE", "ID", Me.IdGeoTypObject_TABLE, New Object(,) _
                      {{"LDNR", ucnTableLDNR},
                       {"BEMERKUNG", ucrBemerkungKopf},
                       {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                       {"DATUM_ANDERUNG", "GETDATE()"}})

                    ' Remembers the saved name without prefix; the rename branch compares it with
                    ' the control to decide whether a rename is needed.
                    uctTableNamePhysical.Tag = uctTableNamePhysical.Value

                    EnableButtons(True)
                    RefreshGrid(0)
                Else
                    ' The new name and the old name (taken from Tag) both get the prefix. The
                    ' statement is always built but only executed when the name actually changed.
                    strSQL = c_geo_typ_object.CreateSQLcommandRenameTable(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value, uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Tag, Me.IdGeoTypObject_TABLE)

                    ' Selects this table's fields that have a relation FK name, leaving out the
                    ' four standard columns, which are handled separately below.
                    Dim strFK_SQL As String = " SELECT GEO_TYP_OBJECT_FIELD.ID,FK_NAME_T_GEO_TYP_RELTABLE,FIELD_NAME_PHYSICAL  FROM GEO_TYP_OBJECT_FIELD LEFT JOIN GEO_TYP_OBJECT_TABLE ON GEO_TYP_OBJECT_TABLE.ID = GEO_TYP_OBJECT_FIELD.ID_GEO_TYP_OBJECT_TABLE WHERE GEO_TYP_OBJECT_TABLE.ID = " & IdGeoTypObject_TABLE & " AND FK_NAME_T_GEO_TYP_RELTABLE IS NOT NULL AND FIELD_NAME_PHYSICAL NOT IN ('ID_ACL','ID_USERS','ID_USERS_ANDERUNG','ID_ACL_ORG')"
                    Dim dtbFK_FIELD As DataTable = C_Data.Table(strFK_SQL)
                    Dim strSQLFK As String = ""

                    For i As Integer = 0 To dtbFK_FIELD.Rows.Count - 1
                        ' Each field gets an FK name built from the new table name; table
                        ' "ab_road" and field "ID_X" give FK_ab_road_T_GEO_TYP_RELTABLE_ID_X. The
                        ' statements are joined with line breaks and run as one batch.
                        strSQLFK &= vbCrLf & " UPDATE GEO_TYP_OBJECT_FIELD SET FK_NAME_T_GEO_TYP_RELTABLE = 'FK_" & uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value & "_T_GEO_TYP_RELTABLE_" & dtbFK_FIELD.Rows(i).Item("FIELD_NAME_PHYSICAL").ToString & "' WHERE ID = " & dtbFK_FIELD.Rows(i).Item("ID").ToString
                    Next

                    dtbFK_FIELD = Nothing

                    ' Selects the four standard columns, whether or not they already have an FK
                    ' name stored.
                    Dim strStandardFK_SQL As String = " SELECT GEO_TYP_OBJECT_FIELD.ID,FIELD_NAME_PHYSICAL  FROM GEO_TYP_OBJECT_FIELD LEFT JOIN GEO_TYP_OBJECT_TABLE ON GEO_TYP_OBJECT_TABLE.ID = GEO_TYP_OBJECT_FIELD.ID_GEO_TYP_OBJECT_TABLE WHERE GEO_TYP_OBJECT_TABLE.ID = " & IdGeoTypObject_TABLE & " AND FIELD_NAME_PHYSICAL  IN ('ID_ACL','ID_USERS','ID_USERS_ANDERUNG','ID_ACL_ORG')"
                    Dim dtbStandardFK_FIELD As DataTable = C_Data.Table(strStandardFK_SQL)
                    Dim strStandardSQLFK As String = ""
                    For i As Integer = 0 To dtbStandardFK_FIELD.Rows.Count - 1
                        ' Each standard column gets a fixed suffix instead of its field name; for
                        ' example, ID_ACL on "ab_road" gives FK_ab_road_ACL.
                        Select Case dtbStandardFK_FIELD.Rows(i).Item("FIELD_NAME_PHYSICAL")
                            Case "ID_ACL"
                                strStandardSQLFK &= " UPDATE GEO_TYP_OBJECT_FIELD SET FK_NAME_T_GEO_TYP_RELTABLE = 'FK_" & uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value & "_ACL' WHERE ID = " & dtbStandardFK_FIELD.Rows(i).Item("ID").ToString
                            Case "ID_ACL_ORG"
                                strStandardSQLFK &= " UPDATE GEO_TYP_OBJECT_FIELD SET FK_NAME_T_GEO_TYP_RELTABLE = 'FK_" & uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value & "_ACL_ORG' WHERE ID = " & dtbStandardFK_FIELD.Rows(i).Item("ID").ToString
                            Case "ID_USERS"
                                strStandardSQLFK &= " UPDATE GEO_TYP_OBJECT_FIELD SET FK_NAME_T_GEO_TYP_RELTABLE = 'FK_" & uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value & "_USERS' WHERE ID = " & dtbStandardFK_FIELD.Rows(i).Item("ID").ToString
                            Case "ID_USERS_ANDERUNG"
                                strStandardSQLFK &= " UPDATE GEO_TYP_OBJECT_FIELD SET FK_NAME_T_GEO_TYP_RELTABLE = 'FK_" & uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value & "_USERS_ANDERUNG' WHERE ID = " & dtbStandardFK_FIELD.Rows(i).Item("ID").ToString
                        End Select
                    Next

                    dtbStandardFK_FIELD = Nothing

                    ' Order inside the transaction: rename the table when needed, update the FK
                    ' names of the relation fields, update the standard FK names, update the
                    ' header row, then commit.
                    C_Data.BeginTransaction()

                    Try
                        ' Tag holds the name from the last save, so an unchanged name skips the
                        ' rename statement.
                        If uctTableNamePhysical.Value <> uctTableNamePhysical.Tag Then
                            C_Data.ExecuteSQL(strSQL)
                        End If

                        If strSQLFK <> "" Then
                            C_Data.ExecuteSQL(strSQLFK)
                        End If

                        C_Data.ExecuteSQL(strStandardSQLFK)

                        ' Writes the new logical and physical names together with LDNR, BEMERKUNG
                        ' and change data, inside the same transaction as the rename.
                        LanviVo.C_Layout.ExecuteFormatSQL("GEO_TYP_OBJECT_TABLE", "ID", Me.IdGeoTypObject_TABLE, New Object(,) _
                        {{"TABLE_NAME_LOGIC", uctTableNameLogic},
                         {"TABLE_NAME_PHYSICAL", uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value},
                         {"LDNR", ucnTableLDNR},
                         {"BEMERKUNG", ucrBemerkungKopf},
                         {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                         {"DATUM_ANDERUNG", "GETDATE()"}})

                        C_Data.Commit()
                    Catch ex As Exception
                        C_MssgBox.Meldung("FE-GO-04{" & ex.Message & "}", ucMssgBoxTyp.Fehler)
                        C_Data.Rollback()
                        Exit Sub
                    End Try
                End If

                ' Runs after both branches; the new name is stored in Tag only once the save has
                ' succeeded.
                EnableButtons(True)
                RefreshGrid(0)

                uctTableNamePhysical.Tag = uctTableNamePhysical.Value
            ' Field tab: adds a column to the physical table or changes one, keeping its FK
            ' constraint and its GEO_TYP_OBJECT_FIELD row in step.
            Case xtpField.Name
                If LanviVo.C_Layout.RequiredCheckDX("", Me.gcMain) = False Then
                    Exit Sub
                End If

                ' The relation FK and the Tabelle FK are only checked when their own checkbox is
                ' ticked; a failed check shows FE-G1-11 with the control's caption and puts focus
                ' on it.
                If Me.uccIst_FK.ValueChecked = True Then
                    If Not CheckTyp_T_GEO_TYP_RELTABLE() Then
                        C_MssgBox.Meldung("FE-G1-11{" & uctFK_Typ_T_GEO_TYP_RELTABLE.ValueCaption & "}", ucMssgBoxTyp.Fehler)
                        uctFK_Typ_T_GEO_TYP_RELTABLE.Focus()
                        Exit Sub
                    End If
                End If

                If Me.uccIstTabelle.ValueChecked = True Then
                    If Not CheckTabelle() Then
                        C_MssgBox.Meldung("FE-G1-11{" & uctFkTabelleName.ValueCaption & "}", ucMssgBoxTyp.Fehler)
                        uctFkTabelleName.Focus()
                        Exit Sub
                    End If
                End If

                ' Same character rule as for the table name.
                For Each chrSign As Char In uctFieldNamePhysical.Value.ToCharArray

                    If (chrSign >= "a" And chrSign <= "z") Or (chrSign >= "A" And chrSign <= "Z") Or (chrSign >= "0" And chrSign <= "9") Or chrSign = "_" Then
                    Else
                        C_MssgBox.Meldung("FE-GO-06{" & uctFieldNamePhysical.Value & "}", ucMssgBoxTyp.Fehler)
                        uctFieldNamePhysical.Focus()
                        Exit Sub
                    End If
                Next


                ' A column name may not start with a digit, so "1abc" is refused even though it
                ' passes the character check.
                If IsNumeric(uctFieldNamePhysical.Value.ToCharArray()(0)) Then
                    C_MssgBox.Meldung("FE-GO-07", ucMssgBoxTyp.Fehler)
                    uctFieldNamePhysical.Focus()
                    Exit Sub
                End If

                ' Stays "" when no FK statement applies. Otherwise it holds one add, rename or
                ' delete statement, chosen by comparing the FK name controls with the focused grid
                ' row.
                Dim strSQLFK As String
                ' Called before the comparisons below, which read the FK name controls.
                CreateFKName()

                ' The first matching branch wins, so at most one FK statement is built per save,
                ' and relation-FK changes take precedence over Tabelle-FK changes. Add: a new
                ' field with an FK name, or an edited field whose stored name is empty. Rename:
                ' both names are set and differ; stored "A" and entered "B" give a rename. Delete:
                ' the name was cleared but one is stored.
                If (bbiNeu.Tag = "NEW" AndAlso uctFK_Name_T_GEO_TYP_RELTABLE.Value <> "") OrElse (bbiNeu.Tag = "" AndAlso uctFK_Name_T_GEO_TYP_RELTABLE.Value <> "" AndAlso gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE").ToString = "") Then
                    strSQLFK = c_geo_typ_object.CreateSQLcommandAddFK(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value, uctFieldNamePhysical.Value)

                ElseIf bbiNeu.Tag = "" AndAlso uctFK_Name_T_GEO_TYP_RELTABLE.Value <> "" AndAlso gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE").ToString <> "" AndAlso uctFK_Name_T_GEO_TYP_RELTABLE.Value <> gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE").ToString Then
                    strSQLFK = c_geo_typ_object.CreateSQLcommandRenameFK(uctFK_Name_T_GEO_TYP_RELTABLE.Value, gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE"))

                ElseIf bbiNeu.Tag = "" AndAlso uctFK_Name_T_GEO_TYP_RELTABLE.Value = "" AndAlso gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE").ToString <> "" Then
                    strSQLFK = c_geo_typ_object.CreateSQLcommandDeleteFK(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value, uctFieldNamePhysical.Value)

                ElseIf (bbiNeu.Tag = "NEW" AndAlso uctFkTabelleName.Value <> "") OrElse (bbiNeu.Tag = "" AndAlso uctFkTabelleName.Value <> "" AndAlso gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE").ToString = "") Then
                    ' Same three cases for the Tabelle FK, compared against the stored
                    ' FK_NAME_T_GEO_TABELLE.
                    strSQLFK = c_geo_typ_object.CreateSQLcommandAddTabelleFK(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value, uchTGeoTabelle.ValueLong, FieldOrder)

                ElseIf bbiNeu.Tag = "" AndAlso uctFkTabelleName.Value <> "" AndAlso gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE").ToString <> "" AndAlso uctFkTabelleName.Value <> gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE").ToString Then
                    strSQLFK = c_geo_typ_object.CreateSQLcommandRenameFK(uctFkTabelleName.Value, gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE"))

                ElseIf bbiNeu.Tag = "" AndAlso uctFkTabelleName.Value = "" AndAlso gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE").ToString <> "" Then
                    strSQLFK = c_geo_typ_object.CreateSQLcommandDeleteTabelleFK(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value, uchTGeoTabelle.ValueLong)
                Else
                    strSQLFK = ""
                End If

                ' Insert: add the column, then its FK, then the metadata row, all in one
                ' transaction.
                If bbiNeu.Tag = "NEW" Then
                    strSQL = c_geo_typ_object.CreateSQLcommandField(True, uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value, uctFieldNamePhysical.Value, uctDataType.Value, uccPflicht.ValueChecked)

                    C_Data.BeginTransaction()

                    Try
                        C_Data.ExecuteSQL(strSQL)

                        If strSQLFK <> "" Then
                            C_Data.ExecuteSQL(strSQLFK)
                        End If

                        ' The procedure returns the new field ID. Checkboxes are sent as 1 or 0,
                        ' and empty optional values (FK type, Tabelle ID, FK names, LDNR,
                        ' Bemerkung) are sent as Nothing.
                        id = C_Data.Table("wfp_GEO_TYP_OBJECT_FIELD_INS", New SqlParameter() _
                     {C_Data.ParBindInt32("ID_GEO_TYP_OBJECT_TABLE", IdGeoTypObject_TABLE),
                      C_Data.ParBindNVarCh("FIELD_NAME_LOGIC", uctFieldNameLogic.ValueMaxLenght, uctFieldNameLogic.Value),
                      C_Data.ParBindNVarCh("FIELD_NAME_PHYSICAL", uctFieldNamePhysical.ValueMaxLenght, uctFieldNamePhysical.Value),
                      C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                      C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                      C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User),
                      C_Data.ParBindNVarCh("DATA_TYPE", uctDataType.ValueMaxLenght, uctDataType.Value),
                      C_Data.ParBindDec("IST_FK", 1, 0, IIf(uccIst_FK.ValueChecked, 1, 0)),
                      C_Data.ParBindDec("IST_TABELLE", 1, 0, IIf(uccIstTabelle.ValueChecked, 1, 0)),
                      C_Data.ParBindNVarCh("FK_TYP_T_GEO_TYP_RELTABLE", uctFK_Typ_T_GEO_TYP_RELTABLE.ValueMaxLenght, If(uctFK_Typ_T_GEO_TYP_RELTABLE.Value <> "", uctFK_Typ_T_GEO_TYP_RELTABLE.Value, Nothing)),
                      C_Data.ParBindInt32("ID_T_GEO_TABELLE", If(uchTGeoTabelle.ValueID <> "", uchTGeoTabelle.ValueID, Nothing)),
                      C_Data.ParBindNVarCh("FK_NAME_T_GEO_TYP_RELTABLE", uctFK_Name_T_GEO_TYP_RELTABLE.ValueMaxLenght, If(uctFK_Name_T_GEO_TYP_RELTABLE.Value <> "", uctFK_Name_T_GEO_TYP_RELTABLE.Value, Nothing)),
                      C_Data.ParBindNVarCh("FK_NAME_T_GEO_TABELLE", uctFkTabelleName.ValueMaxLenght, If(uctFkTabelleName.Value <> "", uctFkTabelleName.Value, Nothing)),
                      C_Data.ParBindDec("PFLICHT", 1, 0, IIf(uccPflicht.ValueChecked, 1, 0)),
                      C_Data.ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)),
                       C_Data.ParBindDec("IST_SYSTEM", 1, 0, IIf(uccIstSystem.ValueChecked, 1, 0)),
                      C_Data.ParBindNVarCh("BEMERKUNG", ucrBemerkungField.ValueMaxLenght, If(ucrBemerkungField.Value <> "", ucrBemerkungField.Value, Nothing))}).Rows(0).Item(0)

                        C_Data.Commit()
                    Catch ex As Exception
                        C_MssgBox.Meldung("FE-GO-05{" & ex.Message & "}", ucMssgBoxTyp.Fehler)
                        C_Data.Rollback()
                        Exit Sub
                    End Try

                    EnableButtons(True)
                Else
                    ' Edit: the row being changed is the one focused in the grid.
                    id = gvGeoTypObject.GetDataRow(gvGeoTypObject.FocusedRowHandle).Item("ID").ToString()
                    Dim strRenameSQL As String = ""

                    ' A rename statement is built only when the physical name differs from the
                    ' stored one, using the old name as its source.
                    If gvGeoTypObject.GetFocusedRowCellValue("FIELD_NAME_PHYSICAL") <> Me.uctFieldNamePhysical.Value Then
                        strRenameSQL = c_geo_typ_object.CreateSQLcommandRenameField((uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value), uctFieldNamePhysical.Value, gvGeoTypObject.GetFocusedRowCellValue("FIELD_NAME_PHYSICAL"))
                    End If

                    ' The column is left unaltered only when data type, Pflicht, FK type and
                    ' Tabelle ID all match the stored row. Any difference leads to the alter
                    ' statement below.
                    If gvGeoTypObject.GetFocusedRowCellValue("DATA_TYPE").ToString = Me.uctDataType.Value And CBool(gvGeoTypObject.GetFocusedRowCellValue("PFLICHT").ToString) = Me.uccPflicht.ValueChecked And gvGeoTypObject.GetFocusedRowCellValue("FK_TYP_T_GEO_TYP_RELTABLE").ToString = Me.uctFK_Typ_T_GEO_TYP_RELTABLE.Value And gvGeoTypObject.GetFocusedRowCellValue("ID_T_GEO_TABELLE").ToString = Me.uchTGeoTabelle.ValueID Then
                        strSQL = ""
                    Else
                        ' Looks for a non-null value in the column under its stored (old) name,
                        ' since no rename has run yet. If one exists, SI-GO-01 must be answered
                        ' Yes, and No ends the save before anything is executed.
                        Dim dtbField As DataTable = C_Data.Table("SELECT TOP 1 " & gvGeoTypObject.GetFocusedRowCellValue("FIELD_NAME_PHYSICAL") & " FROM " & uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value & " WHERE " & gvGeoTypObject.GetFocusedRowCellValue("FIELD_NAME_PHYSICAL") & " IS NOT NULL")
                        If dtbField.Rows.Count > 0 Then
                            If C_MssgBox.Meldung("SI-GO-01", ucMssgBoxTyp.Frage) = MsgBoxResult.Yes Then
                                strSQL = c_geo_typ_object.CreateSQLcommandField(False, (uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value), uctFieldNamePhysical.Value, uctDataType.Value, uccPflicht.ValueChecked)
                            Else
                                Exit Sub
                            End If
                        Else
                            strSQL = c_geo_typ_object.CreateSQLcommandField(False, (uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value), uctFieldNamePhysical.Value, uctDataType.Value, uccPflicht.ValueChecked)
                        End If
                    End If

                    ' A DROP statement runs before the rename and the alter. Any other FK
                    ' statement runs after them, so the constraint is gone before the column
                    ' changes and is created against its final name and type.
                    C_Data.BeginTransaction()

                    Try

                        ' The statement kind is recognised only by the text "DROP" appearing in
                        ' it.
                        If strSQLFK.Contains("DROP") Then
                            C_Data.ExecuteSQL(strSQLFK)
                        End If

                        If strRenameSQL <> "" Then
                            C_Data.ExecuteSQL(strRenameSQL)
                        End If

                        If strSQL <> "" Then
                            C_Data.ExecuteSQL(strSQL)
                        End If

                        If strSQLFK <> "" AndAlso Not strSQLFK.Contains("DROP") Then
                            C_Data.ExecuteSQL(strSQLFK)
                        End If

                        ' Writes every edited value back to the field's metadata row inside the
                        ' same transaction, so a DDL failure also leaves the metadata row as it
                        ' was.
                        LanviVo.C_Layout.ExecuteFormatSQL("GEO_TYP_OBJECT_FIELD", "ID", id, New Object(,) _
                        {{"FIELD_NAME_LOGIC", uctFieldNameLogic},
                         {"FIELD_NAME_PHYSICAL", uctFieldNamePhysical},
                         {"DATA_TYPE", uctDataType},
                         {"IST_FK", uccIst_FK},
                         {"IST_TABELLE", uccIstTabelle},
                         {"FK_TYP_T_GEO_TYP_RELTABLE", uctFK_Typ_T_GEO_TYP_RELTABLE},
                          {"ID_T_GEO_TABELLE", uchTGeoTabelle},
                         {"FK_NAME_T_GEO_TYP_RELTABLE", uctFK_Name_T_GEO_TYP_RELTABLE},
                         {"FK_NAME_T_GEO_TABELLE", uctFkTabelleName},
                         {"PFLICHT", uccPflicht},
                         {"LDNR", ucnLDNR},
                          {"IST_SYSTEM", uccIstSystem},
                         {"BEMERKUNG", ucrBemerkungField},
                         {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                         {"DATUM_ANDERUNG", "GETDATE()"}})

                        C_Data.Commit()
                    Catch ex As Exception
                        C_MssgBox.Meldung("FE-GO-04{" & ex.Message & "}", ucMssgBoxTyp.Fehler)
                        C_Data.Rollback()
                        Exit Sub
                    End Try
                End If

                ' Refreshes the grid and passes the saved field's ID, so it is refocused after an
                ' insert or an edit.
                EnableButtons(True)
                RefreshGrid(id)

        End Select

        ' Reached after a successful save or when neither tab matched; bolChange is set True.
        rcTabelle.Focus()
        Me.bolChange = True
    End Sub

End Class
