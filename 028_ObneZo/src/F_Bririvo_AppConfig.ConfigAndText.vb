' Imports an XML configuration file into a MODELS row, exports a model's configuration to a file,
' and runs the text grid gvText (validation, menus, display texts, language choice). The import
' checks the file's structure and asks for a model name. It creates a new model or reuses an
' existing one, then passes the path and IDs to C_LogistikAppConfig.ImportConfig. If the import
' fails for a newly created model, the rows are deleted. ValidTextDataRow is the single row rule,
' used both by the grid's ValidateRow event and by ValidGridText, which also rejects duplicate
' MODUL|QUELLE|NAME keys.
Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports SoltaRo
Imports CalneRio
Partial Public Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Initialize"

#End Region

#Region "Button Einstellungen "

    ''' <summary>
    ''' Import proceeds only when the user picks a file. Each step that fails shows a message and
    ''' returns before anything is written to the database.
    ''' </summary>
    Private Sub bbiImportConfig_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiImportConfig.ItemClick
        Using ofd As New OpenFileDialog
            ofd.Title = "Bitte wählen Sie  Konfig XML-Datei"
            ofd.Filter = "XML Files (*.xml)|*.xml"
            ofd.Multiselect = False
            Dim appliactionXMLPath As String = ""
            If ofd.ShowDialog() = DialogResult.OK Then
                appliactionXMLPath = ofd.FileName
                Dim xmlz = XDocument.Load(appliactionXMLPath)
                ' Element names are compared in upper case on the local name, so case and
                ' namespace prefixes do not matter; a MIDETOR element without child elements does
                ' not count.
                Dim lst As List(Of XElement) = xmlz.Descendants.Where(Function(n) n.Name.LocalName.ToUpper() = ("MIDETOR").ToUpper() And n.HasElements).ToList()
                If lst.Count = 0 Then
                    C_MssgBox.Meldung("FE-G1-53{}", ucMssgBoxTyp.Stopp, "", "")
                    Return
                End If
                ' CONFIG_VERSION must sit below one of the MIDETOR elements. This check shows the
                ' same message as the one above.
                If lst.Descendants.Where(Function(n) n.Name.LocalName.ToUpper() = ("CONFIG_VERSION").ToUpper()).ToList.Count = 0 Then
                    C_MssgBox.Meldung("FE-G1-53{}", ucMssgBoxTyp.Stopp, "", "")
                    Return
                End If
                ' iMessg stays 0 for a new model and is set to the existing model's ID when the
                ' user agrees to overwrite it.
                Dim iMessg As Integer = 0
                Dim strModelleName As String
                Using ibox As New F_InputBox()
                    strModelleName = Path.GetFileNameWithoutExtension(appliactionXMLPath)
                    ' The prompt repeats until the entered name is not yet used for strRelation or
                    ' the user confirms overwriting; cancelling or clearing the name ends the
                    ' whole handler without importing.
                    While True
                        If Not ibox.Run(bbiImportConfig.Caption, C_Loc.MeldungText("IN-G1-14"), strModelleName, "FILENAME", 40) OrElse strModelleName = "" Then Exit Sub
                        ' Single quotes are doubled so that a name such as O'Neil stays inside the
                        ' SQL string literal.
                        Dim dtModelle As DataTable = C_Data.Table($"SELECT ID FROM MODELS WHERE RELATION ='{Replace(strRelation, "'", "''")}' AND NAME ='{Replace(strModelleName, "'", "''")}'")
                        If dtModelle.Rows.Count = 0 Then
                            ' not found create it
                            Exit While
                        Else
                            ' Answering No leaves the loop running, so the name prompt appears
                            ' again.
                            If C_MssgBox.ucMssgBox($"{C_Loc.MeldungText("FE-GL-57")}{vbNewLine}{C_Loc.MeldungText("SI-GL-26{" & strModelleName & "}")}", ucMssgBoxTyp.YesNo, "", "") = vbYes Then
                                iMessg = CInt(dtModelle.Rows(0)(0))
                                Exit While
                            End If
                        End If
                        dtModelle = Nothing
                    End While
                End Using

                Dim itest As Integer = 0
                ' Remembers whether the model is created in this run; only then does a failed
                ' import remove rows afterwards.
                Dim bolNewModelle As Boolean = (iMessg = 0)
                If iMessg = 0 Then
                    ' For a new model, a MODELS row is written with the given columns: STANDART
                    ' and GLOBAL_MODEL set to 0, the current user as creator and last editor, and
                    ' ID_ACL null.
                    LanviVo.C_Layout.ExecuteFormatSQL("MODELS", "ID", iMessg, {{"STANDART", 0},
                                {"NAME", strModelleName},
                                {"RELATION", strRelation},
                                {"ID_USERS", C_SharedData.ID_User},
                                {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                {"GLOBAL_MODEL", 0},
                                {"ID_ACL", DBNull.Value}
                                })
                Else
                    ' The literal 0 before the ID keeps the SQL valid when the ID is 0: 42 becomes
                    ' "042" (read as 42) and 0 becomes "00".
                    Dim dtKopf As DataTable = C_Data.Table($"SELECT ID FROM JALVEVIA_APP_KONFIG_KOPF WHERE ID_MODELS=0{iMessg}")
                    ' itest is the header ID of the existing configuration; it stays 0 when the
                    ' model has no header row.
                    If dtKopf.Rows.Count > 0 Then itest = CInt(dtKopf.Rows(0).Item(0))
                    dtKopf = Nothing
                End If
                Dim bolExport As Boolean = False
                ' An exception from ImportConfig is only shown as a message; bolExport then stays
                ' False, so the cleanup below still runs for a new model.
                Try
                    bolExport = New C_LogistikAppConfig().ImportConfig(appliactionXMLPath, iMessg, itest)
                Catch ex As Exception
                    C_MssgBox.ucMssgBox($"Fehler {ex.Message}", ucMssgBoxTyp.Stopp, "", "")
                End Try
                ' Detail and text rows are deleted before their header, and the header before the
                ' model. For an existing model, a failed import leaves the stored rows as they
                ' were.
                If bolNewModelle And Not bolExport Then
                    C_Data.Table($"DELETE FROM JALVEVIA_APP_KONFIG WHERE ID_JALVEVIA_APP_KONFIG_KOPF =0{itest}")
                    C_Data.Table($"DELETE FROM JALVEVIA_APP_KONFIG_TEXT WHERE ID_JALVEVIA_APP_KONFIG_KOPF =0{itest}")
                    C_Data.Table($"DELETE FROM JALVEVIA_APP_KONFIG_KOPF WHERE ID =0{itest}")
                    C_Data.Table($"DELETE FROM MODELS WHERE ID =0{iMessg}")
                End If
                ' The model list is reloaded only after a successful import.
                If bolExport Then
                    InitModelle(iMessg)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Export works on the model whose ID is stored in bsiModelle.Name.
    ''' </summary>
    Private Sub BbiExportConfig_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportConfig.ItemClick
        ' A non-numeric name gives 0, which stops the export with a message.
        Dim iModeleId As Integer = CInt(IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0))
        If iModeleId <= 0 Then
            C_MssgBox.Meldung("IN-GL-22", ucMssgBoxTyp.Stopp, "", "")
            Return
        End If

        ' When there are unsaved changes, the user must confirm before exporting; No cancels.
        If bolSaved = False Then
            If C_MssgBox.Meldung("SI-LG-05", ucMssgBoxTyp.YesNo, "", "") = vbNo Then
                Exit Sub
            End If
        End If
        Dim iID As Integer = 0
        ' iID stays 0 when the model has no configuration header.
        Dim dtId As DataTable = C_Data.Table("SELECT ID FROM JALVEVIA_APP_KONFIG_KOPF WHERE ID_MODELS =0" & iModeleId)
        If dtId.Rows.Count > 0 Then
            iID = CInt(dtId.Rows(0).Item("ID"))
        End If
        dtId = Nothing

        Dim exp As New C_LogistikAppConfig()
        ' ValidData must pass before a file is generated; its ErrorMsg explains the failure.
        If exp.ValidData(iID) = False Then
            C_MssgBox.ucMssgBox(exp.ErrorMsg, ucMssgBoxTyp.Stopp, "", "")
            Exit Sub
        End If
        ' If the returned path exists, it is shown in an information message and the handler ends.
        ' Otherwise the exporter's IsValid flag decides whether an error is shown.
        Dim strFileName As String = exp.GenerateConfixFile(iID)
        If File.Exists(strFileName) Then
            C_MssgBox.Meldung($"IN-GL-25{{{strFileName}}}{{}}", ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If

        ' When no file exists and IsValid is True, no message appears at all.
        If exp.IsValid = False Then
            C_MssgBox.ucMssgBox($"Fehler:{vbNewLine}{exp.ErrorMsg}", ucMssgBoxTyp.Stopp, "", "")
        End If
    End Sub

    ''' <summary>
    ''' Ctrl on the path field opens a folder dialog and fills in CONFIG.xml inside the chosen
    ''' folder; a cancelled dialog leaves the value unchanged.
    ''' </summary>
    Private Sub UctFilePath_ValuePressCtrl() Handles uctFilePath.ValuePressCtrl
        Dim fds As New FolderBrowserDialog
        If fds.ShowDialog() = DialogResult.OK Then
            uctFilePath.Value = Path.Combine(fds.SelectedPath, "CONFIG.xml")
            uctFilePath.Focus()
            uctFilePath.Select()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The tab page changes only when a different tab, compared by name, is currently selected.
    ''' </summary>
    Private Sub SelectTabPage(pXtp As DevExpress.XtraTab.XtraTabPage)
        If xtcBRIRIVO.SelectedTabPage.Name <> pXtp.Name Then xtcBRIRIVO.SelectedTabPage = pXtp
    End Sub

    ''' <summary>
    ''' Button tags are inserted into the SQL text only in edit mode.
    ''' </summary>
    Private Sub gcArtikelSQL_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles gcArtikelSQL.CustomButtonClick
        If btsiEdit.Checked Then
            Dim selPos As Integer = meSQLArtikel.SelectionStart
            ' With the caret at 5 in "SELECT" and tag "X", the text becomes "SELECTX" and the
            ' caret moves to 6. With the caret at 0, the tag is appended after a space instead.
            If selPos > 0 Then
                meSQLArtikel.Text = meSQLArtikel.Text.Insert(selPos, e.Button.Properties.Tag.ToString)
                meSQLArtikel.SelectionStart = Len(e.Button.Properties.Tag.ToString) + selPos
            Else
                meSQLArtikel.Text &= " " & e.Button.Properties.Tag.ToString()
                meSQLArtikel.SelectionStart = Len(meSQLArtikel.Text)
            End If
        End If
    End Sub

#Region "Private Function Text"

    ''' <summary>
    ''' Returns False at the first row that fails ValidTextDataRow, or when two rows share the same
    ''' key; otherwise returns True.
    ''' </summary>
    Public Function ValidGridText() As Boolean
        Dim textCaption As New List(Of String)

        ' The active editor is closed and filters are cleared so that pending edits are committed
        ' and RowCount covers every row, not just the filtered ones.
        gvText.CloseEditor()
        RibbonControl.Focus()
        gvText.ClearColumnsFilter()
        gvText.FindFilterText = ""
        Application.DoEvents()

        For i As Integer = 0 To gvText.RowCount - 1
            Dim iRowHandle As Integer = gvText.GetRowHandle(i)
            ' Row handles without a DataRow behind them are skipped.
            If gvText.GetDataRow(iRowHandle) Is Nothing Then
                Continue For ' skip
            End If
            ' The first invalid row stops the loop: the Text tab is shown and that row is focused.
            Dim bolRows As Boolean = ValidTextDataRow(iRowHandle)
            If bolRows = False Then
                SelectTabPage(xtpText)
                C_MssgBox.Meldung("FE-G1-39{" & xtpText.Text & vbCrLf & "}", ucMssgBoxTyp.Stopp, "", "")
                gvText.FocusedRowHandle = iRowHandle
                ValidGridText = bolRows
                Exit Function
            Else
                Dim modul As String = gvText.GetDataRow(iRowHandle)("MODUL").ToString().Trim()
                Dim quelle As String = gvText.GetDataRow(iRowHandle)("QUELLE").ToString()
                Dim name As String = gvText.GetDataRow(iRowHandle)("NAME").ToString()

                ' Only MODUL is trimmed, so "TEXT |A|B" and "TEXT|A|B" count as duplicates, while
                ' "TEXT|A|B " and "TEXT|A|B" do not; the comparison is case-sensitive.
                Dim uniqueKey As String = $"{modul}|{quelle}|{name}"
                textCaption.Add(uniqueKey)
            End If
        Next

        Dim duplicateList As List(Of String) = textCaption _
                                     .GroupBy(Function(i) i) _
                                     .Where(Function(g) g.Count > 1) _
                                     .Select(Function(g) g.Key) _
                                     .ToList()
        If duplicateList.Count > 0 Then
            SelectTabPage(xtpText)
            ' Only the first duplicate key is named in the message.
            C_MssgBox.Meldung("FE-G1-57{" & ColString("4263") & " - " & gvText.Columns("NAME").Caption & " [" & duplicateList(0) & "]" & "}", ucMssgBoxTyp.Stopp, "", "")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks only the NAME and TEXT columns. A null or empty value marks that column with an error
    ''' and returns False; whitespace-only text passes.
    ''' </summary>
    Private Function ValidTextDataRow(pRowIndex As Integer) As Boolean
        ValidTextDataRow = True
        For iCol As Integer = 0 To gvText.Columns.Count - 1
            Select Case gvText.Columns(iCol).FieldName
                Case "NAME", "TEXT"
                    If gvText.GetRowCellValue(pRowIndex, gvText.Columns(iCol).FieldName) Is Nothing OrElse
                        gvText.GetRowCellValue(pRowIndex, gvText.Columns(iCol).FieldName).ToString = "" Then
                        gvText.SetColumnError(gvText.Columns(iCol), CStr(ColString("2698")))
                        Return False
                    End If
                Case Else
                    Continue For
            End Select
        Next
    End Function

    ''' <summary>
    ''' NoAction suppresses the grid's own error dialog; the column error set in ValidTextDataRow
    ''' remains the visible hint.
    ''' </summary>
    Private Sub gvText_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles gvText.InvalidRowException
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Rows are checked with the same rule ValidGridText applies to the whole grid.
    ''' </summary>
    Private Sub gvText_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles gvText.ValidateRow
        e.Valid = ValidTextDataRow(e.RowHandle)
    End Sub

    ''' <summary>
    ''' In column header menus, the listed sort, filter and best-fit items are visible only while
    ''' the grid is read-only. All other items are hidden, and other menu types are left unchanged.
    ''' </summary>
    Private Sub gvText_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvText.PopupMenuShowing
        Select Case e.MenuType
            Case GridMenuType.Column
                Dim colMenu As GridViewColumnMenu = DirectCast(e.Menu, GridViewColumnMenu)

                For i As Integer = 0 To colMenu.Items.Count - 1
                    Select Case colMenu.Items.Item(i).Tag
                        Case GridStringId.MenuConditionFilter, GridStringId.MenuColumnFilterPopup, GridStringId.MenuColumnSortAscending, GridStringId.MenuColumnSortDescending, GridStringId.MenuColumnFindFilter,
                             GridStringId.MenuColumnBestFit, GridStringId.MenuColumnFilterEditor, GridStringId.MenuColumnRemoveColumn, GridStringId.MenuColumnBestFitAllColumns, GridStringId.MenuColumnClearSorting
                            colMenu.Items(i).Visible = Not gvText.OptionsBehavior.Editable
                        Case Else
                            colMenu.Items(i).Visible = False
                    End Select
                Next
                Return
            Case Else
                Return
        End Select
    End Sub

    ''' <summary>
    ''' New rows start with MODUL "TEXT", which the display handler shows as the Text tab's caption.
    ''' </summary>
    Private Sub gvText_InitNewRow(sender As Object, e As InitNewRowEventArgs) Handles gvText.InitNewRow
        gvText.SetRowCellValue(e.RowHandle, gvText.Columns("MODUL"), "TEXT")
    End Sub

    ''' <summary>
    ''' Stored codes stay unchanged in the data; only the shown text changes. Empty values and
    ''' unlisted codes keep the grid's default text.
    ''' </summary>
    Private Sub gvText_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles gvText.CustomColumnDisplayText
        Select Case e.Column.FieldName
            Case "MODUL"
                If e.Value Is Nothing OrElse e.Value.ToString() = "" Then Exit Sub
                Select Case e.Value.ToString()
                    Case "TO"
                        e.DisplayText = xtpTO.Text
                    Case "SIN"
                        e.DisplayText = xtpSIN.Text
                    Case "TDN"
                        e.DisplayText = xtpTDN.Text
                    Case "TEXT"
                        e.DisplayText = xtpText.Text
                End Select
            Case "QUELLE"
                If e.Value Is Nothing OrElse e.Value.ToString() = "" Then Exit Sub
                Select Case e.Value.ToString()
                    Case "TDN_PROJ", "TO_PROJ"
                        e.DisplayText = CStr(ColString("2804")) 'projekt name
                    Case "TO"
                        e.DisplayText = CStr(ColString("2179")) ' ToolObst
                    Case "TO_FREE"
                        e.DisplayText = CStr(ColString("2179") & " Free") ' ToolObst
                    Case "TDN"
                        e.DisplayText = CStr(ColString("2180")) 'TüllenDüsenNadeln,
                    Case "TDN_FREE"
                        e.DisplayText = CStr(ColString("2180") & " Free") 'TüllenDüsenNadeln,
                    Case "SIN"
                        e.DisplayText = CStr(ColString("2178")) 'Spindel Einrichtung,
                    Case "SIN_FREE"
                        e.DisplayText = CStr(ColString("2178") & " Free") 'Spindel Einrichtung,
                    Case "TDN_WAREN", "TO_WAREN"
                        e.DisplayText = CStr(ColString("2697")) 'Warengruppe
                    Case Else
                        ' Any other QUELLE value containing "ADR" is looked up as an address type
                        ' through its trailing number.
                        If e.Value.ToString().Contains("ADR") Then
                            e.DisplayText = GetJalveviaAdrCaption(e.Value.ToString)
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' For "ADR12" the number is 12, and the LANG column of the dtAdrTyp row with ID 12 is shown.
    ''' Without a matching row, the raw value is returned.
    ''' </summary>
    Private Function GetJalveviaAdrCaption(value As String) As String
        Dim adrnmbr As Integer = GetJalveviaAdrNumber(value)
        Dim dr As DataRow = dtAdrTyp.AsEnumerable.Where(Function(n) CInt(n.Item("ID")) = adrnmbr).FirstOrDefault
        If dr IsNot Nothing Then
            Return dr.Item("LANG").ToString
        End If
        Return value
    End Function

    ''' <summary>
    ''' Only digits at the very end count, so "ADR12X" gives 0. Trailing digits beyond the Integer
    ''' range make Integer.Parse throw an OverflowException.
    ''' </summary>
    Private Function GetJalveviaAdrNumber(value As String) As Integer
        Dim rx As New Regex("\d+$")
        Dim match As Match = rx.Match(value)
        If match.Success Then
            Return Integer.Parse(match.Value)
        Else
            Return 0
        End If
    End Function

#End Region

#Region "Language"

    ''' <summary>
    ''' Items are read until GetItem returns Nothing; checked values are joined with commas, e.g.
    ''' "DE,EN".
    ''' </summary>
    Private Function getSelectedLanguages() As String
        Dim strLng As String = ""
        Dim i As Integer = 0
        While clbLanguage.GetItem(i) IsNot Nothing
            If clbLanguage.GetItemChecked(i) Then
                strLng &= If(strLng = "", "", ",") & clbLanguage.GetItemValue(i).ToString()
            End If
            i += 1
        End While
        ' With nothing checked, the result falls back to "DE".
        If strLng = "" Then strLng = "DE"
        Return strLng
    End Function

    ''' <summary>
    ''' Each check change rebuilds the text columns through SetTexteColumns.
    ''' </summary>
    Private Sub clbLanguage_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles clbLanguage.ItemCheck
        SetTexteColumns()
    End Sub

#End Region

End Class
