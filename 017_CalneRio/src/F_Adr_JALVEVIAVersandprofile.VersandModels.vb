' Keeps an address's two mapping grids in step with named models, and saves grid edits back to the
' database. InitModelle_Versand fills the bsiModel_Versand submenu from a stored procedure. A
' click goes through ModelVersand_Changed, which copies the item's Caption, Tag (model JSON) and
' Name (model ID) onto the submenu and then runs PreloadVersandModel. That method turns the JSON
' back into a DataSet and writes its values into gvAdrField and gvStatusMedia. getModel serialises
' the current table contents into the same JSON shape, and bbiSpeichern_ItemClick writes both
' grids to their tables with one MERGE per table.
Imports DevExpress.XtraBars
Imports Microsoft.Data.SqlClient
Imports Newtonsoft.Json
Imports LanviVo
Imports DorlaVex

Partial Public Class F_Adr_JALVEVIAVersandprofile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitModelle_Versand()
        ' Old items are disposed and their links cleared first, so a rebuild after
        ' bbiModelle_ItemClick gives a fresh list instead of adding to the old one.
        C_Menu.DisposeItems(bsiModel_Versand.ItemLinks)

        bsiModel_Versand.ItemLinks.Clear()
        ' This first entry is a placeholder with an empty Tag and Name 0. Choosing it sends
        ' PreloadVersandModel down its empty-Tag branch, and bbiModelle_ItemClick reads its ID as
        ' 0.
        Dim bbi As New BarButtonItem(rcAdr.Manager, colString("214"))
        ' The lambda passes bolChange True, so a user click also loads the chosen model into the
        ' grids.
        AddHandler bbi.ItemClick, Sub(s, e) ModelVersand_Changed(s, e, True)
        bbi.Tag = ""
        bbi.Name = 0
        bsiModel_Versand.AddItem(bbi)

        Dim strSQL As String = "midetor_MODELS_REL_SEL"
        ' The stored procedure is filtered by user, ACL and relationName (NVarChar 70). Each row
        ' it returns must supply NAME, MODEL and ID.
        Dim params() As SqlParameter = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, relationName)}
        With C_Data.Table(strSQL, params)
            For intLoop1 As Integer = 0 To .Rows.Count - 1
                bbi = New BarButtonItem(rcAdr.Manager, .Rows(intLoop1).Item("NAME").ToString)
                AddHandler bbi.ItemClick, Sub(s, e) ModelVersand_Changed(s, e, True)
                ' Tag carries the model as serialised DataSet JSON. Name carries the ID as text,
                ' which bbiModelle_ItemClick parses back with IsNumeric.
                bbi.Tag = .Rows(intLoop1).Item("MODEL").ToString
                bbi.Name = .Rows(intLoop1).Item("ID").ToString
                bsiModel_Versand.AddItem(bbi)
            Next
        End With
        ' Selects the placeholder with e Nothing and bolChange False, so the submenu shows its
        ' caption but the grids are left untouched while initialising.
        ModelVersand_Changed(bsiModel_Versand.ItemLinks(0), Nothing, False)
    End Sub

    ''' <summary>
    ''' Two call shapes are handled. From InitModelle_Versand the sender is an item link and e is
    ''' Nothing. From a click, e holds the clicked item. Either way the item's Caption, Tag and Name
    ''' become the submenu's current selection.
    ''' </summary>
    Private Sub ModelVersand_Changed(sender As Object, e As ItemClickEventArgs, bolChange As Boolean)
        If e Is Nothing Then
            bsiModel_Versand.Caption = sender.Item.Caption
            bsiModel_Versand.Tag = sender.Item.Tag
            bsiModel_Versand.Name = sender.Item.Name
        Else
            bsiModel_Versand.Caption = e.Item.Caption
            bsiModel_Versand.Tag = e.Item.Tag
            bsiModel_Versand.Name = e.Item.Name
        End If

        ' Only clicks pass True, so merely rebuilding the menu never overwrites grid values.
        If bolChange = True Then
            Call PreloadVersandModel()
        End If

    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelle.ItemClick
        ' The model snapshot is taken from the database tables, not from unsaved grid edits. An
        ' empty result means both tables have no rows for this address, so an error is shown and
        ' no model form opens.
        Dim strModel As String = getModel()
        If strModel = "" Then
            C_MssgBox.Meldung("FE-GL-42{" & colString("4200") & "}", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        ' A non-numeric Name falls back to 0. For example, Name "17" gives 17, and the
        ' placeholder's "0" gives 0.
        Dim Id As Integer = IIf(IsNumeric(bsiModel_Versand.Name), bsiModel_Versand.Name, 0)

        Dim frmModels As New F_ModelsDX()
        Dim bolResult As Boolean
        bolResult = frmModels.Run(relationName, strModel, Id, Nothing)
        frmModels.Dispose()
        ' On a True result the submenu is rebuilt so that model changes show up in it.
        If bolResult Then
            Call InitModelle_Versand()
        End If


    End Sub
    Private Sub PreloadVersandModel()
        ' An empty Tag (the placeholder) reloads the grids from the database and calls
        ' EnableButtons(False), the same call bbiBearbeiten makes.
        If bsiModel_Versand.Tag.ToString() = "" Then
            RefreshData()
            EnableButtons(False)
            Exit Sub
        End If
        If bsiModel_Versand.Tag.ToString() <> "" Then
            Dim ds As DataSet = Nothing
            Try
                ' If the JSON cannot be read, the model caption and the exception text are shown,
                ' and the grids keep their current values.
                ds = JsonConvert.DeserializeObject(Of DataSet)(bsiModel_Versand.Tag.ToString())
            Catch ex As Exception
                C_MssgBox.ucMssgBox(bsiModel_Versand.Caption + vbCrLf + ex.Message, ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End Try

            If ds IsNot Nothing Then
                ' A model missing this table leaves the grid unchanged. Otherwise every data row
                ' is overwritten: grid rows whose type has no match in the model are set to
                ' DBNull, so the model replaces values rather than merging with them.
                If ds.Tables.Contains("ADR_FHPADRTYP_FELDNAME") Then
                    For intLoop1 As Integer = 0 To gvAdrField.RowCount - 1
                        Dim rowHandle = gvAdrField.GetRowHandle(intLoop1)
                        ' GetDataRow is Nothing for group rows, whose handles are negative, so
                        ' only data rows are touched.
                        If gvAdrField.GetDataRow(rowHandle) IsNot Nothing Then
                            Dim Id_T_JALVEVIA_ADRESS_TYP As String = gvAdrField.GetRowCellValue(rowHandle, "ID_T_JALVEVIA_ADRESS_TYP").ToString
                            ' Types are compared as strings, so a number read from JSON such as 5
                            ' still matches a grid value of 5. If the model holds duplicates, the
                            ' first matching row wins.
                            Dim foundRow As DataRow = (From d In ds.Tables("ADR_FHPADRTYP_FELDNAME") Where d.Field(Of Object)("ID_T_JALVEVIA_ADRESS_TYP").ToString = Id_T_JALVEVIA_ADRESS_TYP).FirstOrDefault()
                            If foundRow Is Nothing Then
                                gvAdrField.SetRowCellValue(rowHandle, "FELDNAME", DBNull.Value)
                            Else
                                gvAdrField.SetRowCellValue(rowHandle, "FELDNAME", foundRow("FELDNAME"))
                            End If
                        End If
                    Next

                End If

                ' Same rule as above, keyed by datalog type. The three status and media columns
                ' are cleared or set together.
                If ds.Tables.Contains("ADR_FHPDATLOG_STATUS_MEDIA") Then
                    For intLoop1 As Integer = 0 To gvStatusMedia.RowCount - 1
                        Dim rowHandle = gvStatusMedia.GetRowHandle(intLoop1)
                        If gvStatusMedia.GetDataRow(rowHandle) IsNot Nothing Then
                            Dim ID_T_JALVEVIA_DATLOG_TYP As String = gvStatusMedia.GetRowCellValue(rowHandle, "ID_T_JALVEVIA_DATLOG_TYP").ToString
                            Dim foundRow2 As DataRow = (From d In ds.Tables("ADR_FHPDATLOG_STATUS_MEDIA") Where d.Field(Of Object)("ID_T_JALVEVIA_DATLOG_TYP").ToString = ID_T_JALVEVIA_DATLOG_TYP).FirstOrDefault()
                            If foundRow2 Is Nothing Then
                                gvStatusMedia.SetRowCellValue(rowHandle, "STATUS_ID", DBNull.Value)
                                gvStatusMedia.SetRowCellValue(rowHandle, "STATUS_ID_EMPFANG", DBNull.Value)
                                gvStatusMedia.SetRowCellValue(rowHandle, "MEDIENTYP", DBNull.Value)
                            Else
                                gvStatusMedia.SetRowCellValue(rowHandle, "STATUS_ID", foundRow2("STATUS_ID"))
                                gvStatusMedia.SetRowCellValue(rowHandle, "STATUS_ID_EMPFANG", foundRow2("STATUS_ID_EMPFANG"))
                                gvStatusMedia.SetRowCellValue(rowHandle, "MEDIENTYP", foundRow2("MEDIENTYP"))
                            End If
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tables get the database table names so PreloadVersandModel can find them with
    ''' Tables.Contains. The "0" prefix turns IdAdr 12 into the literal 012, which SQL reads as 12.
    ''' If only one table is empty, it is still serialised, with no rows.
    ''' </summary>
    Private Function getModel() As String

        Dim fhpadrtp As DataTable = C_Data.Table("SELECT ID_T_JALVEVIA_ADRESS_TYP, FELDNAME FROM ADR_FHPADRTYP_FELDNAME WHERE ID_ADR=0" & IdAdr)
        fhpadrtp.TableName = "ADR_FHPADRTYP_FELDNAME"
        Dim fhpstatmedia As DataTable = C_Data.Table("SELECT ID_T_JALVEVIA_DATLOG_TYP, STATUS_ID, STATUS_ID_EMPFANG, MEDIENTYP FROM ADR_FHPDATLOG_STATUS_MEDIA WHERE ID_ADR=0" & IdAdr)
        fhpstatmedia.TableName = "ADR_FHPDATLOG_STATUS_MEDIA"

        If fhpadrtp.Rows.Count = 0 AndAlso fhpstatmedia.Rows.Count = 0 Then
            Return ""
        End If

        ' The DataSet is named after relationName. Table order does not matter because tables are
        ' looked up by name.
        Dim dsModel As New DataSet(relationName)
        dsModel.Tables.Add(fhpstatmedia)
        dsModel.Tables.Add(fhpadrtp)
        Return JsonConvert.SerializeObject(dsModel)
    End Function

    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button means unsaved edits. Yes saves, and the close is cancelled if the
        ' button is still enabled afterwards, meaning the save did not finish. No discards through
        ' bbiAbbrechen. Cancel keeps the form open.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case vbYes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case vbNo
                    bbiAbbrechen.PerformClick()
                Case vbCancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The form position is stored only when the close actually goes ahead.
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' CloseEditor commits any cell still being edited, so its value is included in the
        ' statements built below.
        gvAdrField.CloseEditor()
        gvStatusMedia.CloseEditor()

        Dim strList As List(Of String) = New List(Of String)
        For intLoop1 As Integer = 0 To gvAdrField.RowCount - 1
            Dim rowHandle = gvAdrField.GetRowHandle(intLoop1)
            If gvAdrField.GetDataRow(rowHandle) IsNot Nothing Then
                Dim strFeldname As String = gvAdrField.GetRowCellValue(rowHandle, "FELDNAME").ToString

                ' Rows with a blank FELDNAME are left out of the Source set, so the MERGE deletes
                ' them. As a trace: ID_ITEM empty, IdAdr 12, type 3 and FELDNAME "A, B" produce
                ' SELECT 0 ID,12 ID_ADR,3 ID_T_JALVEVIA_ADRESS_TYP,'A,B' FELDNAME. A decimal comma
                ' in the type becomes a dot, and single quotes are doubled.
                If Trim(strFeldname) <> "" Then
                    strFeldname = strFeldname.Replace(", ", ",")
                    strList.Add("SELECT 0" + gvAdrField.GetRowCellValue(rowHandle, "ID_ITEM").ToString() + " ID," + IdAdr.ToString + " ID_ADR," +
                                If(gvAdrField.GetRowCellValue(rowHandle, "ID_T_JALVEVIA_ADRESS_TYP").ToString() = "", "NULL", Replace(gvAdrField.GetRowCellValue(rowHandle, "ID_T_JALVEVIA_ADRESS_TYP").ToString(), ",", ".")) + " ID_T_JALVEVIA_ADRESS_TYP," +
                                If(strFeldname = "", "NULL", "'" + Replace(strFeldname, "'", "''") + "'") + " FELDNAME")
                End If
            End If
        Next

        If strList.Count = 0 Then
            ' With no rows left, every mapping row for this address is removed.
            C_Data.Table("DELETE FROM ADR_FHPADRTYP_FELDNAME WHERE ID_ADR = " & IdAdr)
        Else
            Dim strList1 As String = String.Join(" UNION ALL ", strList.ToList())
            ' The CTE limits the MERGE target to this address's rows, so NOT MATCHED BY Source
            ' deletes only this address's rows that are missing from the grid. Rows match on
            ' address and type. The Source ID is not written on insert.
            C_Data.ExecuteSQL(" WITH T AS ( SELECT ID,ID_ADR,ID_T_JALVEVIA_ADRESS_TYP, FELDNAME" +
                              " FROM ADR_FHPADRTYP_FELDNAME where ID_ADR =0" & IdAdr & " ) " +
                              " MERGE T AS target" +
                              " USING ( " & strList1 + " ) AS Source  " +
                              " ON (target.ID_ADR = Source.ID_ADR AND target.ID_T_JALVEVIA_ADRESS_TYP = Source.ID_T_JALVEVIA_ADRESS_TYP ) " +
                              " WHEN NOT MATCHED BY target THEN " +
                              " INSERT ( ID_ADR,ID_T_JALVEVIA_ADRESS_TYP, FELDNAME ) VALUES ( ID_ADR,ID_T_JALVEVIA_ADRESS_TYP, FELDNAME  ) " +
                              " WHEN MATCHED  THEN " +
                              " UPDATE SET target.FELDNAME = Source.FELDNAME " +
                              " WHEN NOT MATCHED BY Source  THEN  " +
                              " DELETE; ")
        End If

        ' The same list is reused to build the second MERGE.
        strList.Clear()

        For intLoop1 As Integer = 0 To gvStatusMedia.RowCount - 1
            Dim rowHandle = gvStatusMedia.GetRowHandle(intLoop1)
            If gvStatusMedia.GetDataRow(rowHandle) IsNot Nothing Then
                Dim strStatus As String = gvStatusMedia.GetRowCellValue(rowHandle, "STATUS_ID").ToString
                Dim strStatus_Empfang As String = gvStatusMedia.GetRowCellValue(rowHandle, "STATUS_ID_EMPFANG").ToString
                Dim strMedia As String = gvStatusMedia.GetRowCellValue(rowHandle, "MEDIENTYP").ToString

                ' A row is kept if any of its three values is set. A row with all three blank is
                ' deleted by the MERGE below.
                If strStatus <> "" OrElse strMedia <> "" OrElse strStatus_Empfang <> "" Then
                    strList.Add("SELECT 0" + gvStatusMedia.GetRowCellValue(rowHandle, "ID_ITEM").ToString() + " ID," + IdAdr.ToString + " ID_ADR," +
                                If(gvStatusMedia.GetRowCellValue(rowHandle, "ID_T_JALVEVIA_DATLOG_TYP").ToString() = "", "NULL", Replace(gvStatusMedia.GetRowCellValue(rowHandle, "ID_T_JALVEVIA_DATLOG_TYP").ToString(), ",", ".")) + " ID_T_JALVEVIA_DATLOG_TYP," +
                                If(strStatus = "", "NULL", "'" + Replace(strStatus, "'", "''") + "'") + " STATUS_ID," +
                                If(strStatus_Empfang = "", "NULL", "'" + Replace(strStatus_Empfang, "'", "''") + "'") + " STATUS_ID_EMPFANG," +
                                If(strMedia = "", "NULL", "'" + Replace(strMedia, "'", "''") + "'") + " MEDIENTYP")
                End If
            End If
        Next

        If strList.Count = 0 Then
            C_Data.Table("DELETE FROM ADR_FHPDATLOG_STATUS_MEDIA WHERE ID_ADR = " & IdAdr)
        Else
            Dim strList1 As String = String.Join(" UNION ALL ", strList.ToList())
            C_Data.ExecuteSQL(" WITH T AS ( select ID,ID_ADR,ID_T_JALVEVIA_DATLOG_TYP, STATUS_ID,STATUS_ID_EMPFANG, MEDIENTYP" +
                              " from ADR_FHPDATLOG_STATUS_MEDIA where ID_ADR =0" & IdAdr & " ) " +
                              " MERGE T AS target" +
                              " USING ( " & strList1 + " ) AS Source  " +
                              " ON (target.ID_ADR = Source.ID_ADR AND target.ID_T_JALVEVIA_DATLOG_TYP = Source.ID_T_JALVEVIA_DATLOG_TYP ) " +
                              " WHEN NOT MATCHED BY target THEN " +
                              " INSERT ( ID_ADR,ID_T_JALVEVIA_DATLOG_TYP, STATUS_ID,STATUS_ID_EMPFANG, MEDIENTYP) VALUES ( ID_ADR,ID_T_JALVEVIA_DATLOG_TYP, STATUS_ID,STATUS_ID_EMPFANG, MEDIENTYP  ) " +
                              " WHEN MATCHED  THEN " +
                              " UPDATE SET target.STATUS_ID = Source.STATUS_ID," +
                              " target.STATUS_ID_EMPFANG = Source.STATUS_ID_EMPFANG," +
                              " target.MEDIENTYP = Source.MEDIENTYP " +
                              " WHEN NOT MATCHED BY Source  THEN  " +
                              " DELETE; ")
        End If


        ' The form-level bolChange flag is set only after both tables have been written.
        bolChange = True

        Call RefreshData()
        ' RefreshData runs before EnableButtons(True), so the grids show the stored state when
        ' edit mode ends.
        Call EnableButtons(True)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' When IdAdr is 0 the form closes. Otherwise reloading the grids discards the unsaved
        ' edits.
        EnableButtons(True)
        If IdAdr = 0 Then
            Close()
        Else
            RefreshData()
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub F_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' DoEvents lets pending window messages run before focus moves to the ribbon and then to
        ' the form, which is done only for an existing address.
        Application.DoEvents()
        If IdAdr <> 0 Then
            rcAdr.Focus()
            Me.Focus()
        End If
    End Sub
    Private Sub ShowColumnHelp(gv As DevExpress.XtraGrid.Views.Grid.GridView, strSQL As String)
        ' Help opens only in an editable grid with a focused data row, where a handle of 0 or more
        ' excludes group rows, and with a focused column.
        If gv.Editable AndAlso gv.FocusedRowHandle >= 0 AndAlso gv.FocusedColumn IsNot Nothing Then
            gv.CloseEditor()
            Dim strWert As String = ""
            Select Case gv.FocusedColumn.FieldName
                Case "STATUS_ID", "STATUS_ID_EMPFANG", "MEDIENTYP", "FELDNAME"
                    ' Multiselect is switched on only around the GridHelp call and reset
                    ' afterwards, whatever the result.
                    C_Position.GridHelpMultiselect = True
                    If C_Position.GridHelp(Me, gv.FocusedColumn.Caption, strWert, strSQL) Then
                        If strWert <> "" Then
                            ' A pick that contains "*" collapses to "*", which is checked before
                            ' "-". For example, "A,*" gives "*" and "-,B" gives "-". A cancelled
                            ' or empty pick leaves the cell unchanged.
                            If strWert.Contains("*"c) Then
                                strWert = "*"
                            ElseIf strWert.Contains("-"c) Then
                                strWert = "-"
                            End If
                            gv.SetRowCellValue(gv.FocusedRowHandle, gv.FocusedColumn, strWert)
                        End If
                    End If
                    C_Position.GridHelpMultiselect = False
            End Select
        End If
    End Sub

    Private Sub gcAdrField_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gcAdrField.ProcessGridKey
        ' The check matches pressing Ctrl itself, so Ctrl alone opens help for the focused
        ' FELDNAME cell.
        If e.KeyCode = Keys.ControlKey AndAlso e.Control Then
            If gvAdrField.Editable Then
                If gvAdrField.FocusedColumn.FieldName = "FELDNAME" Then
                    ShowColumnHelp(gvAdrField, ValueData_AdrField())
                End If
            End If
        End If
    End Sub
    Private Sub gcStatusMedia_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gcStatusMedia.ProcessGridKey
        If e.KeyCode = Keys.ControlKey AndAlso e.Control Then
            If gvStatusMedia.Editable Then
                ' Both status columns share the ValueData_Status lookup, while MEDIENTYP uses
                ' ValueData_Media. Other columns get no help.
                If gvStatusMedia.FocusedColumn.FieldName = "STATUS_ID" Then
                    ShowColumnHelp(gvStatusMedia, ValueData_Status())
                ElseIf gvStatusMedia.FocusedColumn.FieldName = "STATUS_ID_EMPFANG" Then
                    ShowColumnHelp(gvStatusMedia, ValueData_Status())
                ElseIf gvStatusMedia.FocusedColumn.FieldName = "MEDIENTYP" Then
                    ShowColumnHelp(gvStatusMedia, ValueData_Media())
                End If
            End If
        End If
    End Sub

End Class
