' Imports rows of an import file into target lists, after the user assigns each grid row to an
' existing list or lets it create a new one. Dragging onto a row of gvImpFile copies the list and
' lot focused in gvHAB into that row. The import click makes three passes over the checked rows: a
' dry run of CI.Run with zero IDs, then matching rows without a list ID to existing lists by name
' with user prompts, then creating missing list, lot and POLTER records before the real run per
' row. InitModelle rebuilds the model menu, and Model_Changed writes the chosen item's caption,
' tag and name onto bsiModelle. The import reads that Name as the model ID.
Imports Microsoft.Data.SqlClient
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraSplashScreen
Imports LanviVo
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports WfpNGgen
Imports JaldeRio


Partial Public Class F_Import_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Fills the grid row under the drop point from the row focused in gvHAB. Nothing happens if no
    ''' gvHAB row is focused or the drop misses a data row. The join puts "0" in front of the lot
    ''' ID, so an ID of 15 becomes 015, which is 15, and an empty ID becomes 0, which matches no lot
    ''' and gives an empty LOSNR.
    ''' </summary>
    Private Sub gcMain1_DragDrop(sender As Object, e As DragEventArgs) Handles gcImpFile.DragDrop
        If gvHAB.FocusedRowHandle >= 0 Then
            Dim Tb As DataTable = C_Data.Table("SELECT HAB_KOPF.NAME, HAB_LOS_KOPF.LOSNR" &
                                           " FROM HAB_KOPF LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = 0" &
                                           gvHAB.GetRowCellValue(gvHAB.FocusedRowHandle, "ID_HAB_LOS_KOPF") &
                                           " WHERE HAB_KOPF.ID = " & gvHAB.GetRowCellValue(gvHAB.FocusedRowHandle, "ID_HAB_KOPF"))
            ' The drag event gives screen coordinates, so they are converted to client coordinates
            ' before the hit test.
            Dim Hi As GridHitInfo = CType(sender, GridControl).MainView.CalcHitInfo(gcImpFile.PointToClient(New System.Drawing.Point(e.X, e.Y)))
            If Hi.RowHandle >= 0 Then
                ' Mid cuts the name to 50 and the lot number to 20 characters, the limits the
                ' import checks later.
                gvImpFile.SetRowCellValue(Hi.RowHandle, "ZIEL", Mid(Tb.Rows(0).Item("NAME").ToString, 1, 50))
                gvImpFile.SetRowCellValue(Hi.RowHandle, "LOS", Mid(Tb.Rows(0).Item("LOSNR").ToString, 1, 20))
                gvImpFile.SetRowCellValue(Hi.RowHandle, "ID_HAB_KOPF", gvHAB.GetRowCellValue(gvHAB.FocusedRowHandle, "ID_HAB_KOPF"))
                ' An empty lot ID is stored as DBNull, so the import later treats the row as
                ' having no lot.
                gvImpFile.SetRowCellValue(Hi.RowHandle, "ID_HAB_LOS_KOPF", IIf(gvHAB.GetRowCellValue(gvHAB.FocusedRowHandle, "ID_HAB_LOS_KOPF").ToString = "", System.DBNull.Value, gvHAB.GetRowCellValue(gvHAB.FocusedRowHandle, "ID_HAB_LOS_KOPF")))
            End If
            Tb = Nothing
        End If
    End Sub

    Private Sub gvMain1_MouseUp(sender As Object, e As MouseEventArgs) Handles gvImpFile.MouseUp
    End Sub

    ''' <summary>
    ''' Each early Exit Sub ends the import at that step. The wait form and the real import are
    ''' reached only when the second pass leaves Success True.
    ''' </summary>
    Private Sub bbiImport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiImport.ItemClick
        ' Commits a pending cell edit, such as a just-toggled CHK box, so the loops below read the
        ' current values.
        gvImpFile.CloseEditor()
        ' bsiModelle.Name holds the model ID set by Model_Changed. The fixed first menu item has
        ' Name 0, so selecting it, or a non-numeric name, stops the import here.
        If IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0) = 0 Then
            C_MssgBox.ucMssgBox("Zuordnung modelle existiert nicht.$", ucMssgBoxTyp.Kritisch, "", "")
            Exit Sub
        End If
        Dim CI As New C_Imp_JALVEVIA
        Dim Imp As New C_Imp("IMPORTFHP", IIf(IsNumeric(bsiKopfModelle.Name), bsiKopfModelle.Name, 0))
        ' When InitVar fails, the message shows the file name and nothing is imported.
        If Not CI.InitVar(FileName, mELDATXML, Imp, IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)) Then
            C_MssgBox.Meldung("FE-IE-04{" & FileName & "}", ucMssgBoxTyp.Kritisch, "", "")
            Exit Sub
        End If
        Imp.FilldtFeld()
        Dim Success As Boolean
        Dim FilterTxt As String = ""
        ' A result of -1 ends the import, 2 calls SetAuftragUpd with this form, and any other
        ' value continues.
        Dim RetValue = Imp.CheckFeld_JALVEVIA(FilterTxt, False)
        If RetValue = -1 Then Exit Sub
        If RetValue <> 0 Then
            If RetValue = 2 Then
                Imp.SetAuftragUpd(Me)
            End If
        End If
        ' Dry pass: CI.Run with zero list, lot and POLTER IDs for each checked row. A result of 0
        ' moves to the next row. Results 1, 2 and 3 show a message and end the import. Result 1
        ' also opens F_Import_Tbl_JALVEVIA with the columns Run put in lColumns, and result 2
        ' triggers bbiZuordnungHabDaten.
        For Mrow = 0 To gvImpFile.RowCount - 1
            If CBool(gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(Mrow), "CHK")) Then
                Dim lColumns As New ArrayList
                Select Case CI.Run(False, Imp, Not bciEinzelstamm.Checked, gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(Mrow), "GUID").ToString, FileName, 0, 0, 0, lColumns, False)
                Case 0
                Case 1
                    C_MssgBox.ucMssgBox("Bitte setzen Einstellungen.$", ucMssgBoxTyp.Kritisch, "", "")
                    Dim Tbl As New F_Import_Tbl_JALVEVIA
                    Tbl.Run(lColumns)
                    Exit Sub
                Case 2
                    C_MssgBox.Meldung("FE-IE-02", ucMssgBoxTyp.Kritisch, "", "")
                    bbiZuordnungHabDaten.PerformClick()
                    Exit Sub
                Case 3
                    C_MssgBox.ucMssgBox("ACHTUNG! Umrechnungsfaktoren sind nicht vollständig eingetragen. " &
                                        "Prüfen Sie die Umrechnungsfaktoren auf fehlende Werte!$", ucMssgBoxTyp.Kritisch, "", "")
                    Exit Sub
                End Select
            End If
        Next
        Dim HabKopfJoin As String = ""
        Dim HabKopfWhere As String = ""
        ' MainFromWhere fills the join and where text for ID_ACL. The name lookup below uses them
        ' as a subquery, so only lists inside that scope can match.
        C_Selection.MainFromWhere("HAB", HabKopfJoin, HabKopfWhere, ID_ACL)
        Dim ArrDelKopf As New ArrayList
        Success = False
        ' Second pass: a checked row that already has a list ID only sets Success. Every other
        ' checked row is matched by its ZIEL name, and Success ends True if any checked row
        ' remains to import.
        For Mrow = 0 To gvImpFile.RowCount - 1
            With gvImpFile
                If Not .GetRowCellValue(.GetRowHandle(Mrow), "CHK") Then Continue For
                If Not .GetRowCellValue(.GetRowHandle(Mrow), "ID_HAB_KOPF").ToString = "" Then
                    Success = True
                    Continue For
                End If
                Dim HabName = .GetRowCellValue(.GetRowHandle(Mrow), "ZIEL").ToString
                Dim LOSNR = .GetRowCellValue(.GetRowHandle(Mrow), "LOS").ToString
                ' These checks catch names typed into the grid, since dropped values are already
                ' cut to length.
                If Len(HabName) > 50 Then
                    C_MssgBox.Meldung("FE-GL-35{" & .Columns("ZIEL").Caption & ": " & HabName & " max.50 Zeichen}$", ucMssgBoxTyp.Kritisch, "", "")
                    Exit Sub
                End If
                If Len(LOSNR) > 20 Then
                    C_MssgBox.Meldung("FE-GL-35{" & .Columns("LOS").Caption & ": " & LOSNR & " max.20 Zeichen}$", ucMssgBoxTyp.Kritisch, "", "")
                    Exit Sub
                End If
                ' One row per list with that name: ISRECH counts its HAB rows linked in
                ' RECH_HOLZ_HAB, and DATUM_GESPERRT is its latest lock date. If several lists
                ' share the name, only the first row returned is used.
                Dim Tb As DataTable = C_Data.Table("SELECT HAB_KOPF.ID," &
                                                   "SUM(CASE WHEN RECH_HOLZ_HAB.ID_RECH_KOPF IS NULL THEN 0 ELSE 1 END) AS ISRECH," &
                                                   "MAX(HAB_KOPF_DEF.DATUM_GESPERRT) AS DATUM_GESPERRT" &
                                                   " FROM HAB_KOPF" &
                                                   " LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID" &
                                                   " LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID" &
                                                   " LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID" &
                                                   " WHERE HAB_KOPF.NAME = '" & Replace(HabName, "'", "''") & "' AND HAB_KOPF.ID IN" &
                                                   " (SELECT HAB_KOPF.ID FROM " & HabKopfJoin & " WHERE " & HabKopfWhere & ")" &
                                                   " GROUP BY HAB_KOPF.ID")

                ' No match, or a list that an earlier row queued for deletion: the row gets DBNull
                ' and a new list is created for it in the import loop.
                If Tb.Rows.Count = 0 OrElse ArrDelKopf.Contains(Tb.Rows(0).Item("ID")) Then
                    .SetRowCellValue(.GetRowHandle(Mrow), "ID_HAB_KOPF", System.DBNull.Value)
                    Success = True
                ElseIf Tb.Rows(0).Item("ISRECH") > 0 Then
                    Select Case C_MssgBox.ucMssgBox("Liste " & HabName & " existiert bereits In der Datenbank und befindet sich In einem Beleg.
Bei <Ja> werden nur neu erfasste Datensätze aus der Liste " & HabName & " hinzugefügt.
Mit <nein> wird die Liste übersprungen.$", ucMssgBoxTyp.Ja_Nein, "", "")
                    Case MsgBoxResult.Yes
                        .SetRowCellValue(.GetRowHandle(Mrow), "ID_HAB_KOPF", Tb.Rows(0).Item("ID"))
                        Success = True
                    Case Else
                        Exit Sub
                    End Select
                ElseIf Not IsDBNull(Tb.Rows(0).Item("DATUM_GESPERRT")) Then
                    C_MssgBox.ucMssgBox("Liste " & HabName & " existiert bereits In der Datenbank.$", ucMssgBoxTyp.Kritisch, "", "")
                    Exit Sub
                Else
                    ' For an unlocked, unlinked list, the prompt offers three answers: Yes
                    ' overwrites, No keeps the ID so records are added, and Cancel ends the
                    ' import. The list name is read again from HAB_KOPF.
                    Select Case C_MssgBox.ucMssgBox("Liste " & C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & Tb.Rows(0).Item("ID")).Rows(0).Item(0).ToString &
                                                    " existiert bereits In der Datenbank.
Wollen Sie alle Datensätze mit den Daten der Liste " & HabName & " aktualisieren (überschreiben)? <Ja>.
Bei <Nein> werden nur neu erfasste Datensätze aus der Liste " & HabName & " hinzugefügt.
Mit <Abbrechen> wird die Liste übersprungen.$", ucMssgBoxTyp.Ja_Nein_Abbrechen, "", "")
                    Case MsgBoxResult.Yes
                        ' The existing list is deleted after all lists are confirmed and its ID
                        ' cleared, so the import loop creates it again. A failed delete ends the import.
                        ArrDelKopf.Add(Tb.Rows(0).Item("ID"))
                        .SetRowCellValue(.GetRowHandle(Mrow), "ID_HAB_KOPF", System.DBNull.Value)
                        Success = True
                    Case MsgBoxResult.No
                        .SetRowCellValue(.GetRowHandle(Mrow), "ID_HAB_KOPF", Tb.Rows(0).Item("ID"))
                        Success = True
                    Case Else
                        Exit Sub
                    End Select
                End If
                Tb = Nothing
            End With
        Next
        ' Deleting only after every checked row is resolved means a later Cancel leaves existing
        ' lists untouched.
        For i As Integer = 0 To ArrDelKopf.Count - 1
            If Not c_hab.Delete(ArrDelKopf(i), False, "") Then Exit Sub
        Next
        ' Third pass, run behind a wait form, over the checked rows.
        If Success Then
            SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Import ...")
            Dim ArrKopf As New ArrayList
            For Mrow = 0 To gvImpFile.RowCount - 1
                Dim Idkopf As Integer = 0
                Dim IdLos As Integer = 0
                Dim FaktorExist As Boolean = False
                With gvImpFile
                    If Not CBool(.GetRowCellValue(.GetRowHandle(Mrow), "CHK")) Then Continue For
                    If .GetRowCellValue(.GetRowHandle(Mrow), "ID_HAB_KOPF").ToString = "" Then
                        ' The insert procedure returns the new list ID in its first cell, and the
                        ' name is then set in a separate UPDATE.
                        Idkopf = C_Data.Table("wfp_HAB_KOPF_INS",
                                                New SqlParameter() {C_Data.ParBindInt32("ID_ACL", ID_ACL),
                                                                    C_Data.ParBindInt32("ID_USERS", ID_User),
                                                                    C_Data.ParBindInt32("ID_USERS_ANDERUNG", ID_User)}).Rows(0).Item(0)
                        C_Data.ExecuteSQL("UPDATE HAB_KOPF Set NAME = '" & Replace(.GetRowCellValue(.GetRowHandle(Mrow), "ZIEL").ToString, "'", "''") & "' WHERE ID = " & Idkopf)
                    Else
                        Idkopf = .GetRowCellValue(.GetRowHandle(Mrow), "ID_HAB_KOPF").ToString
                        ' Putting "0" in front turns an empty lot ID into 0 and "12" into "012",
                        ' which is 12. FaktorExist is True only for lists that already existed.
                        IdLos = "0" & .GetRowCellValue(.GetRowHandle(Mrow), "ID_HAB_LOS_KOPF").ToString
                        FaktorExist = True
                    End If
                    Dim LOSNR = .GetRowCellValue(.GetRowHandle(Mrow), "LOS").ToString
                    ' Without a lot number or lot ID, the next number is the list's highest
                    ' numeric LOSNR plus one: lots "3", "7" and "A" give "8", and no numeric lots
                    ' give "1".
                    If LOSNR = "" AndAlso IdLos = 0 Then LOSNR = C_Data.Table("SELECT ISNULL(MAX(TRY_CONVERT(BIGINT, LOSNR)),0)+1 from HAB_LOS_KOPF where ISNUMERIC(LOSNR)=1 AND ID_HAB_KOPF = " & Idkopf).Rows(0).Item(0).ToString
                    ' A lot with the same number in this list is reused. Otherwise one is created,
                    ' and the procedure returns its ID.
                    If IdLos = 0 AndAlso LOSNR <> "" Then
                        Dim Dr As DataTable = C_Data.Table("SELECT ID FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = " & Idkopf & " AND LOSNR = '" & Replace(LOSNR, "'", "''") & "'")
                        If Dr.Rows.Count = 0 Then
                            IdLos = C_Data.Table("wfp_HAB_LOS_KOPF_INS",
                                                New SqlParameter() {C_Data.ParBindInt32("ID_HAB_KOPF", Idkopf),
                                                                    C_Data.ParBindNVarCh("LOSNR", 20, LOSNR),
                                                                    C_Data.ParBindInt32("ID_USERS", ID_User),
                                                                    C_Data.ParBindInt32("ID_USERS_ANDERUNG", ID_User)}).Rows(0).Item(0)
                        Else
                            IdLos = Dr.Rows(0).Item("ID")
                        End If
                        Dr = Nothing
                    End If
                    Dim ID_POLTER As Integer = 0
                    ' The first POLTER row of the list is reused. If there is none,
                    ' ExecuteFormatSQL is called with ID_POLTER to create one with NUMMER "1".
                    Dim dt As DataTable = C_Data.Table("SELECT ID FROM POLTER WHERE ID_HAB_KOPF = " & Idkopf)
                    If dt.Rows.Count = 0 Then
                        LanviVo.C_Layout.ExecuteFormatSQL("POLTER", "ID", ID_POLTER, New Object(,) {{"ID_USERS", ID_User},
                                                                                            {"ID_USERS_ANDERUNG", ID_User},
                                                                                            {"ID_HAB_KOPF", Idkopf},
                                                                                            {"NUMMER", "1"}})
                    Else
                        ID_POLTER = dt.Rows(0).Item("ID")
                    End If
                    dt = Nothing
                    ' Real import for the row. Success holds only when Run returns 0, and the
                    ' first failure stops the loop while rows imported before it stay.
                    Success = CI.Run(False, Imp, Not bciEinzelstamm.Checked, gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(Mrow), "GUID").ToString, _
                                        FileName, Idkopf, IdLos, ID_POLTER, New ArrayList, FaktorExist) = 0
                    If Not Success Then Exit For
                    ' ArrKopf collects each distinct list ID that was imported into.
                    If Not ArrKopf.Contains(Idkopf) Then ArrKopf.Add(Idkopf)
                End With
            Next
            SplashScreenManager.CloseForm(False)
            ' After a full success, SetVertragArray runs once per imported list, with a filter on
            ' HAB.ID_HAB_KOPF.
            If Success Then
                bolChange = True
                C_MssgBox.Meldung("In-GL-23", ucMssgBoxTyp.Information, "", "")
                Dim Cnt As Integer = 0
                For i As Integer = 0 To ArrKopf.Count - 1
                    Call c_hab.SetVertragArray(Nothing, "HAB.ID_HAB_KOPF = " & ArrKopf(i), Cnt, "HAB")
                Next
                If System.IO.File.Exists(FileName) Then
                    Try
                        ' The file goes into an "importiert" folder next to it: C:\in\a.xml
                        ' becomes C:\in\importiert\a.xml.
                        Dim strNewFileName As String = Strings.Left(FileName, InStrRev(FileName, "\")) & IIf(True, "importiert", "abgewiesen") & Mid(FileName, InStrRev(FileName, "\"))
                        ' File.Move throws when the target exists, so an older file of that name
                        ' is deleted first.
                        If System.IO.File.Exists(strNewFileName) Then System.IO.File.Delete(strNewFileName)
                        System.IO.File.Move(FileName, strNewFileName)
                    Catch
                        ' A failed move shows the error and leaves the form open, because Exit Sub
                        ' skips Close.
                        C_MssgBox.ucMssgBox(Err.Description, ucMssgBoxTyp.Kritisch, "", "")
                        Exit Sub
                    End Try
                End If
            End If
            ' The form closes once bolChange is True, which a successful import sets just above.
            If bolChange Then Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the current import file if a name is set.
    ''' </summary>
    Private Sub bbiDetail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDetail.ItemClick
        If FileName <> "" Then
            C_PrintXtra.OpenFile(FileName)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the model menu. It first removes the old handlers, then adds a fixed item with
    ''' caption ColString("214"), an empty Tag and Name 0, then one item per model the procedure
    ''' returns for relation IMPORT_IMPORTFHP. The item whose ID equals pIdModels becomes selected.
    ''' If none match, the fixed item stays selected.
    ''' </summary>
    Private Sub InitModelle(pIdModels As Integer)
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()
        Dim bbiGesperrt As New BarButtonItem(rcMain.Manager, ColString("214"))
        bbiGesperrt.Tag = ""
        bbiGesperrt.Name = 0
        Dim bbiLink = bsiModelle.AddItem(bbiGesperrt)
        AddHandler bbiGesperrt.ItemClick, AddressOf Model_Changed

        Dim dt As DataTable = C_Data.Table("wfp_MODELS_REL_SEL",
                                          New SqlParameter() {C_Data.ParBindInt32("ID_USER", ID_User),
                                                              C_Data.ParBindInt32("ID_ACL", ID_ACL),
                                                              C_Data.ParBindNVarCh("RELATION", 70, "IMPORT_IMPORTFHP")})
        For i As Integer = 0 To dt.Rows.Count - 1
            bbiGesperrt = New BarButtonItem(rcMain.Manager, dt.Rows(i).Item("NAME").ToString)
            bbiGesperrt.Tag = dt.Rows(i).Item("MODEL").ToString
            bbiGesperrt.Name = dt.Rows(i).Item("ID").ToString
            If dt.Rows(i).Item("ID").ToString = pIdModels.ToString Then
                bbiLink = bsiModelle.AddItem(bbiGesperrt)
            Else
                bsiModelle.AddItem(bbiGesperrt)
            End If
            AddHandler bbiGesperrt.ItemClick, AddressOf Model_Changed
        Next
        dt = Nothing
        ' Passing Nothing as e tells Model_Changed to read the item from the link returned by
        ' AddItem.
        Model_Changed(bbiLink, Nothing)
    End Sub

    ''' <summary>
    ''' Copies caption, Tag and Name of the chosen item onto bsiModelle. A menu click passes the
    ''' item in e, while InitModelle passes the link as sender and Nothing as e.
    ''' </summary>
    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            ' Late-bound access: sender is the link from AddItem, and its Item is the button
            ' created in InitModelle.
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = CStr(sender.Item.Name)
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
        End If
    End Sub

End Class
