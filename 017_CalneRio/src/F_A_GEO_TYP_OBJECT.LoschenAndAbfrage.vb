' Handles the toolbar actions and grid events of the table-definition form. These include deleting
' a field row, cancelling edits, closing with a save prompt, export, print preview and previewing
' the DDL SQL that the current header or field edits would produce. Button states act as shared
' mode flags: an enabled bbiSpeichern means unsaved edits, and a disabled bbiClose means edit
' mode. bbiNeu.Tag = "NEW" marks a field being created, and IdGeoTypObject_TABLE = 0 means the
' table header has not been stored yet. The SQL preview only builds and displays statements;
' nothing here executes them.
Imports LanviVo
Imports JalviVia

Partial Public Class F_A_GEO_TYP_OBJECT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "gvGeoTypObject - Field löschen"
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' Fields of a system object cannot be deleted while the field tab is active, so the error
        ' message is shown and nothing is removed.
        If uccIstSystem.ValueChecked And xtcGeoTypObject.SelectedTabPage.Name = xtpField.Name Then
            C_MssgBox.Meldung("FE-GO-02", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' The ID is read as text and implicitly converted to Integer.
        Dim IdDocFile As Integer = gvGeoTypObject.GetDataRow(gvGeoTypObject.FocusedRowHandle)("ID").ToString
        ' The local grid row is removed only when the database delete reports success.
        If (C_Delete.GEO_TYP_OBJECT_FIELD(IdDocFile)) Then
            gvGeoTypObject.GetFocusedDataRow.Delete()
            ' Pending window messages are processed before the grid's focused row is read again
            ' after the delete.
            Application.DoEvents()

            Dim r As DataRow = gvGeoTypObject.GetDataRow(gvGeoTypObject.FocusedRowHandle)
            ' With no row left to focus, the handle is negative, and 0 is passed so the refresh
            ' has no row to reposition to. Otherwise the newly focused row's ID is kept for
            ' RefreshGrid.
            If (gvGeoTypObject.FocusedRowHandle < 0) Then
                IdDocFile = 0
            Else
                IdDocFile = r("ID").ToString
            End If
            r = Nothing

            RefreshGrid(IdDocFile)
            EnableButtons(True)
        End If
    End Sub
#End Region

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel closes the form when the header was never saved. Otherwise it reloads the editors of
    ''' the active tab from stored data and returns the buttons to view mode.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        'Existiert der Datensatz nicht
        If IdGeoTypObject_TABLE = 0 Then
            EnableButtons(True)
            Me.Close()
        Else
            Select Case xtcGeoTypObject.SelectedTabPage.Name
                Case xtpKopf.Name
                    RefreshKopf()
                Case xtpField.Name
                    ' Re-running the focus-change handler with empty arguments reloads the field
                    ' editors from the currently focused grid row.
                    gvGeoTypObject_FocusedRowChanged(Nothing, Nothing)
                Case Else

            End Select
            EnableButtons(True)
            rcTabelle.Focus()
        End If
    End Sub

    Private Sub gvGeoTypObject_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvGeoTypObject.BeforeLeaveRow
        ' Leaving a row is blocked while Close is disabled, which keeps unsaved edits tied to
        ' their row.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_GeoTypObject_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unsaved edits trigger a Yes/No/Cancel prompt. Yes saves, and if Save is still enabled
        ' afterwards, the save did not complete and closing is cancelled. No discards the edits
        ' through the Cancel button.
        If (bbiSpeichern.Enabled) Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If (bbiSpeichern.Enabled) Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
                Case Else
            End Select
        End If
        ' The form and grid layout are saved on every close that is not cancelled.
        C_Position.SaveFormDX(Me, {gcGeoTypObject})
    End Sub

    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick,
        bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToMHT.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick,
        bbiExportToHTML.ItemClick

        ' One handler serves all export formats, and the clicked item tells the export routine
        ' which format to write.
        c_grid.Export(gcGeoTypObject, gvGeoTypObject, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The preview uses the form caption as its title.
        C_PrintXtra.DruckPreview(gcGeoTypObject, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export menu opens at the current mouse position.
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvGeoTypObject_DoubleClick(sender As Object, e As System.EventArgs) Handles gvGeoTypObject.DoubleClick
        ' Double-click editing works only when the Edit button is both enabled and visible.
        If (bbiBearbeiten.Enabled And (bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always)) Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim pt As Point = view.GridControl.PointToClient(MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(pt)
            ' The hit test ignores double-clicks on headers or on empty grid area, so only a click
            ' on a data row starts editing.
            If (info.InRow) Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub xtcGeoTypObject_Click(sender As Object, e As EventArgs) Handles xtcGeoTypObject.Click
        ' Clicking the tab control outside edit mode refreshes the button states for the newly
        ' selected tab.
        If (bbiSpeichern.Enabled = False) Then
            EnableButtons(True)
        Else
        End If
    End Sub

    ''' <summary>
    ''' Builds the DDL for the active tab and shows it as text. The header tab yields create or
    ''' rename table statements. The field tab yields column statements plus at most one foreign-key
    ''' statement.
    ''' </summary>
    Private Sub bbiAbfrageAnzeigen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbfrageAnzeigen.ItemClick
        Dim strSQL As String = ""

        Select Case xtcGeoTypObject.SelectedTabPage.Name
            Case xtpKopf.Name
                For Each chrTemp As Char In uctTableNamePhysical.Value.ToCharArray
                    ' Only ASCII letters, digits and underscore are allowed. For example,
                    ' "Strasse-1" fails at "-", and the message key carries the whole name in
                    ' braces. An empty name passes the loop.
                    If Not ((chrTemp >= "a" And chrTemp <= "z") Or (chrTemp >= "A" And chrTemp <= "Z") Or (chrTemp >= "0" And chrTemp <= "9") Or chrTemp = "_") Then
                        C_MssgBox.Meldung("FE-GO-06{" & uctTableNamePhysical.Value & "}", ucMssgBoxTyp.Critical, "", "")
                        uctTableNamePhysical.Focus()
                        Exit Sub
                    End If
                Next

                ' A new header produces a create statement. For an existing one, the edited name
                ' is compared with the previous name kept in Tag, and a rename is built with the
                ' prefix on both names. An unchanged name yields no statement.
                If IdGeoTypObject_TABLE = 0 Then
                    strSQL = c_geo_typ_object.CreateSQLcommandNewTable(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value)
                Else
                    If (uctTableNamePhysical.Value <> uctTableNamePhysical.Tag) Then
                        strSQL = c_geo_typ_object.CreateSQLcommandRenameTable(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value, uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Tag, IdGeoTypObject_TABLE)
                    Else
                        strSQL = ""
                    End If
                End If
            Case xtpField.Name
                For Each chrTemp As Char In uctFieldNamePhysical.Value.ToCharArray
                    If Not ((chrTemp >= "a" And chrTemp <= "z") Or (chrTemp >= "A" And chrTemp <= "Z") Or (chrTemp >= "0" And chrTemp <= "9") Or chrTemp = "_") Then
                        C_MssgBox.Meldung("FE-GO-06{" & uctFieldNamePhysical.Value & "}", ucMssgBoxTyp.Critical, "", "")
                        uctFieldNamePhysical.Focus()
                        Exit Sub
                    End If
                Next

                ' A field name must not start with a digit. For example, "1abc" passes the
                ' character check but is rejected here.
                If uctFieldNamePhysical.Value <> "" AndAlso IsNumeric(uctFieldNamePhysical.Value.ToCharArray()(0)) Then
                    C_MssgBox.Meldung("FE-GO-07", ucMssgBoxTyp.Critical, "", "")
                    uctFieldNamePhysical.Focus()
                    Exit Sub
                End If

                Dim strSQL_FK As String

                'Neuen FK Namen erzeugen, welche Tabelle auch immer da ist
                CreateFKName()

                ' AndAlso binds tighter than OrElse, so each test reads as either "new field with
                ' a name" or "existing field with a name while the grid value is empty". The
                ' relation FK branches are checked first. When one of them matches, the table FK
                ' is not considered, so only one FK statement results.
                If (bbiNeu.Tag = "NEW") AndAlso (uctFK_Name_T_GEO_TYP_RELTABLE.Value <> "") OrElse
                    (bbiNeu.Tag = "") AndAlso (uctFK_Name_T_GEO_TYP_RELTABLE.Value <> "") AndAlso (gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE").ToString = "") Then
                    ' Add FK for a new field, or for an existing field that had no relation FK
                    ' before.
                    strSQL_FK = c_geo_typ_object.CreateSQLcommandAddFK(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value, uctFieldNamePhysical.Value)
                ElseIf (bbiNeu.Tag = "") AndAlso (uctFK_Name_T_GEO_TYP_RELTABLE.Value <> "") AndAlso (gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE").ToString <> "") AndAlso (uctFK_Name_T_GEO_TYP_RELTABLE.Value <> gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE").ToString) Then
                    ' The FK name changed, so a rename is built from the new name and the grid's
                    ' old name.
                    strSQL_FK = c_geo_typ_object.CreateSQLcommandRenameFK(uctFK_Name_T_GEO_TYP_RELTABLE.Value, gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE"))
                ElseIf (bbiNeu.Tag = "") AndAlso (uctFK_Name_T_GEO_TYP_RELTABLE.Value = "") AndAlso (gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TYP_RELTABLE").ToString <> "") Then
                    ' The name was cleared while the grid still holds one, so a drop statement is
                    ' built.
                    strSQL_FK = c_geo_typ_object.CreateSQLcommandDeleteFK(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value, uctFieldNamePhysical.Value)

                    'Tabellen FK
                ElseIf (bbiNeu.Tag = "NEW") AndAlso (uctFkTabelleName.Value <> "") OrElse
                    (bbiNeu.Tag = "") AndAlso (uctFkTabelleName.Value <> "") AndAlso (gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE").ToString = "") Then
                    ' The table FK follows the same add/rename/drop pattern, keyed on the
                    ' FK_NAME_T_GEO_TABELLE column.
                    strSQL_FK = c_geo_typ_object.CreateSQLcommandAddTabelleFK(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value,
                                                                              uchTGeoTabelle.ValueLong,
                                                                              FieldOrder)

                ElseIf (bbiNeu.Tag = "") AndAlso (uctFkTabelleName.Value <> "") AndAlso (gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE").ToString <> "") AndAlso uctFkTabelleName.Value <> gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE").ToString Then
                    strSQL_FK = c_geo_typ_object.CreateSQLcommandRenameFK(uctFkTabelleName.Value, gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE"))

                ElseIf (bbiNeu.Tag = "") AndAlso (uctFkTabelleName.Value = "") AndAlso (gvGeoTypObject.GetFocusedRowCellValue("FK_NAME_T_GEO_TABELLE").ToString <> "") Then
                    strSQL_FK = c_geo_typ_object.CreateSQLcommandDeleteTabelleFK(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value, uchTGeoTabelle.ValueLong)
                Else
                    strSQL_FK = ""
                End If

                ' A new field gets a create-column statement (first argument True).
                If (bbiNeu.Tag = "NEW") Then
                    strSQL = c_geo_typ_object.CreateSQLcommandField(True, uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value,
                                                                    uctFieldNamePhysical.Value,
                                                                    uctDataType.Value,
                                                                    uccPflicht.ValueChecked)
                Else
                    ' For an existing field, a rename is built when the physical name differs from
                    ' the grid value.
                    If gvGeoTypObject.GetFocusedRowCellValue("FIELD_NAME_PHYSICAL") <> uctFieldNamePhysical.Value Then
                        strSQL = c_geo_typ_object.CreateSQLcommandRenameField(uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value,
                                                                              uctFieldNamePhysical.Value,
                                                                              gvGeoTypObject.GetFocusedRowCellValue("FIELD_NAME_PHYSICAL"))
                    End If

                    ' A type or mandatory-flag change adds an alter-column statement (first
                    ' argument False), separated from any rename by a blank line. When nothing
                    ' differs, strSQL stays empty.
                    If (gvGeoTypObject.GetFocusedRowCellValue("DATA_TYPE") <> uctDataType.Value) Or
                        (gvGeoTypObject.GetFocusedRowCellValue("PFLICHT") <> uccPflicht.ValueChecked) Then
                        strSQL += If(strSQL <> "", vbNewLine & vbNewLine, "") &
                                  c_geo_typ_object.CreateSQLcommandField(False, uctTableNamePhysical_prefix.Value & uctTableNamePhysical.Value,
                                                                         uctFieldNamePhysical.Value,
                                                                         uctDataType.Value,
                                                                         uccPflicht.ValueChecked)
                    End If
                End If

                ' A statement containing "DROP" is placed before the column statements, and any
                ' other FK statement is placed after them. This way, for example, an added FK
                ' follows the creation of its column.
                If strSQL_FK.Contains("DROP") Then
                    If strSQL_FK <> "" Then
                        strSQL = strSQL_FK & vbNewLine & vbNewLine & strSQL
                    End If
                ElseIf strSQL_FK <> "" Then
                    strSQL = strSQL & vbNewLine & vbNewLine & strSQL_FK

                End If
        End Select

        ' Empty SQL means no change was detected, and an information message is shown instead of
        ' the statement text.
        If strSQL = "" Then
            C_MssgBox.Meldung("IN-GO-01", ucMssgBoxTyp.Information, "", "")
            Exit Sub
        Else
            C_MssgBox.ucMssgBox(strSQL, ucMssgBoxTyp.Information, "", "")
        End If
    End Sub

End Class
