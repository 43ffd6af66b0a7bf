' Imports WFP data from a file into lists (HAB_KOPF records) and sets up the model picker that the
' import needs. bbiImport_ItemClick reads the checked rows of gvImpFile in three passes: it
' validates every target, then settles name clashes with existing lists through dialogs, then
' creates or reuses a list ID for each row and hands it to Cl_Import_WFP.Run. The selected model's
' ID travels through bsiModelle.Name. InitModelle fills that submenu, and Model_Changed copies the
' chosen item's caption, tag and name onto it. A run that fully succeeds moves the source file
' into an "importiert" subfolder and closes the form.
Imports System.IO
Imports DevExpress.XtraBars
Imports LanviVo
Imports DevExpress.XtraSplashScreen
Imports ObneZo.F_Main
Imports JalviVia
Imports Microsoft.Data.SqlClient

Partial Public Class F_Import_WFP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Nothing is written to the database until the first pass has checked every selected row. A
    ''' cancel in the second pass jumps to EndOfProg, so no row of the file is imported at all.
    ''' </summary>
    Private Sub bbiImport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiImport.ItemClick
        ' Commits a pending cell edit so that the CHK values read below include the user's last
        ' checkbox click.
        gvImpFile.CloseEditor()

        ' A Name that is not numeric, or the placeholder entry whose Name is 0 in InitModelle,
        ' counts as "no model selected" and stops the import.
        If IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0) = 0 Then
            C_MssgBox.Meldung("FE-IE-01", ucMssgBoxTyp.Severe, "", "")
            Exit Sub
        End If

        ' The header model ID falls back to 0 in the same way when bsiKopfModelle.Name is not
        ' numeric.
        Dim cl_Imp As C_Imp = New C_Imp("IMPORTWFP", IIf(IsNumeric(bsiKopfModelle.Name), bsiKopfModelle.Name, 0))

        ' When the model's table check fails, the handler clicks bbiZuordnungHabDaten for the user
        ' and stops.
        If Not Cl_Import_WFP.CheckTbl(CInt(bsiModelle.Name)) Then
            C_MssgBox.Meldung("FE-IE-02", ucMssgBoxTyp.Severe, "", "")
            bbiZuordnungHabDaten.PerformClick()
            Exit Sub
        End If

        ' The dataset and file name are set on cl_Imp before FilldtFeld, and the same cl_Imp
        ' instance is later passed to every Run call.
        cl_Imp.dsXML1 = Cl_Import_WFP.dsWFP
        cl_Imp.FileName1 = FileName
        cl_Imp.FilldtFeld()

        Dim bolUpdate As Boolean = False
        ' A result of 2 marks that an update is needed, -1 aborts, and any other value just
        ' continues.
        Dim iRetWfp As Integer = cl_Imp.CheckFeld_Wfp("", False)
        Select Case iRetWfp
            Case 2
                bolUpdate = True
            Case -1
                Exit Sub
        End Select

        ' A non-empty name here replaces the ZIEL value of every checked row, so all of them
        ' target the same list.
        Dim strNewName As String = cl_Imp.GetHabNameMidetor_Zuord

        For i As Integer = 0 To gvImpFile.RowCount - 1
            If gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "CHK") Then
                Dim strZiel As String = gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ZIEL").ToString
                If strNewName <> "" Then strZiel = strNewName
                ' The 50-character limit applies only to rows that would create a new list,
                ' meaning rows with no ID_HAB_KOPF yet.
                If gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID_HAB_KOPF").ToString = "" AndAlso Len(strZiel) > 50 Then
                    C_MssgBox.Meldung("FE-GL-35{" & gvImpFile.Columns("ZIEL").Caption & ": " & strZiel & " max.50 Zeichen}$", ucMssgBoxTyp.Severe, "", "")
                    Return
                End If
                ' Each checked row gets the same -1 or 2 handling as the file-level check above.
                ' One 2 from any row is enough to trigger SetAuftragUpd.
                Select Case cl_Imp.CheckFeld_Wfp2(strZiel, "", False)
                    Case -1
                        Exit Sub
                    Case 2
                        bolUpdate = True
                End Select
            End If
        Next

        ' SetAuftragUpd runs once, after all rows have passed, and only if some check returned 2.
        If bolUpdate Then cl_Imp.SetAuftragUpd(Me)

        ' When the setting equals 1, every list-name lookup below adds the current ID_ACL, so
        ' lists with the same name under other ACLs are ignored.
        Dim bolListVerwenden As Boolean = c_hab.UniqHabNameChecking = 1
        Dim lAlreadyImportedLists As New ArrayList()
        Dim blnRetrn As Boolean = True
        For i As Integer = 0 To gvImpFile.RowCount - 1
            If gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "CHK") Then

                Dim strZiel As String = gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ZIEL").ToString
                If strNewName <> "" Then strZiel = strNewName


                ' The second pass only handles rows without a list ID. Its answers either set
                ' ID_HAB_KOPF (append to an existing list) or delete a list so the third pass
                ' creates a new one.
                If gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID_HAB_KOPF").ToString = "" Then
                    ' ISRECH counts HAB records of the list that are linked through RECH_HOLZ_HAB.
                    ' A value of 0 means nothing in the list is linked.
                    Dim cTblH_KOPF As DataTable = DorlaVex.C_Data.Table("Select HAB_KOPF.ID,SUM(CASE WHEN RECH_HOLZ_HAB.ID_RECH_KOPF IS NULL THEN 0 ELSE 1 END) AS ISRECH,HAB_KOPF.NAME From HAB_KOPF LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID WHERE HAB_KOPF.NAME = '" & Replace(strZiel, "'", "''") & "'" & IIf(bolListVerwenden, " AND HAB_KOPF.ID_ACL =" & LanviVo.C_SharedData.ID_ACL, "") & " GROUP BY HAB_KOPF.ID,HAB_KOPF.NAME")

                    ' Only an exact single match opens this dialog. Zero matches, or several
                    ' matches when lookups are not ACL-scoped, fall through to the LISTE-based
                    ' check below.
                    If cTblH_KOPF.Rows.Count = 1 Then
                        Select Case C_MssgBox.ucMssgBox("Liste " & strZiel & " existiert bereits In der Datenbank." & vbNewLine & vbNewLine & "     <Ja>      Hinzufügen Sie Datensätze an die vorhandene Liste." & vbNewLine & "     <Nein>   Überschreiben Sie Datensätze an die vorhandene Liste." & vbNewLine & "     Mit <Abbrechen> wird die Liste übersprungen.", ucMssgBoxTyp.YesNoCancel, "", "")
                            Case MsgBoxResult.Yes
                                gvImpFile.SetRowCellValue(gvImpFile.GetRowHandle(i), "ID_HAB_KOPF", cTblH_KOPF.Rows(0)("ID"))

                            Case MsgBoxResult.No
                                ' An unlinked list is deleted, so the third pass finds no list of
                                ' that name and creates a fresh one.
                                If cTblH_KOPF.Rows(0)("ISRECH") = 0 Then
                                    If Not c_hab.Delete(cTblH_KOPF.Rows(0)("ID"), False, "") Then
                                        Exit Sub
                                    End If
                                Else
                                    ' A linked list is not deleted. The user may append to it
                                    ' instead, and declining ends the whole handler.
                                    Dim x As MsgBoxResult = C_MssgBox.Meldung("SI-IE-02{" & cTblH_KOPF.Rows(0)("NAME").ToString & "}{" & strZiel & "}", ucMssgBoxTyp.YesNo, "", "")
                                    If x = MsgBoxResult.Yes Then
                                        gvImpFile.SetRowCellValue(gvImpFile.GetRowHandle(i), "ID_HAB_KOPF", cTblH_KOPF.Rows(0)("ID"))
                                    Else
                                        cTblH_KOPF = Nothing
                                        GoTo EndOfProg
                                    End If
                                End If
                            ' Cancel jumps past the import loop, which leaves the form open and
                            ' imports nothing.
                            Case Else
                                cTblH_KOPF = Nothing
                                GoTo EndOfProg
                        End Select
                    Else
                        ' This lookup uses the LISTE column, or the override name, rather than
                        ' ZIEL.
                        Dim cTblHabExists As DataTable = DorlaVex.C_Data.Table("Select ID From HAB_KOPF WHERE NAME = '" & Replace(Convert.ToString(If(strNewName = "", gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "LISTE"), strNewName)), "'", "''") & "'" & IIf(bolListVerwenden, " AND ID_ACL =" & LanviVo.C_SharedData.ID_ACL, ""))

                        If cTblHabExists.Rows.Count = 1 Then
                            Select Case C_MssgBox.ucMssgBox("Liste " & If(strNewName = "", gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "LISTE"), strNewName) & " existiert bereits In der Datenbank." & vbNewLine & vbNewLine & "     <Ja>      Liste unter neuem Namen importieren" & vbNewLine & "     <Nein>   Bestehende Liste verwenden" & vbNewLine & "     Mit <Abbrechen> wird die Liste übersprungen", ucMssgBoxTyp.YesNoCancel, "", "")
                                ' Choosing Yes leaves ID_HAB_KOPF empty, so the third pass looks
                                ' up or creates a list under the ZIEL name.
                                Case MsgBoxResult.Yes

                                Case MsgBoxResult.No
                                    Dim cTblH_KOPF_Holz As DataTable = DorlaVex.C_Data.Table("Select HAB_KOPF.ID,SUM(CASE WHEN RECH_HOLZ_HAB.ID_RECH_KOPF IS NULL THEN 0 ELSE 1 END) AS ISRECH,HAB_KOPF.NAME From HAB_KOPF LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID WHERE HAB_KOPF.ID = " & cTblHabExists.Rows(0)("ID") & " GROUP BY HAB_KOPF.ID,HAB_KOPF.NAME")
                                    If cTblH_KOPF_Holz.Rows.Count <> 0 Then
                                        ' If the existing list is linked, the user must confirm
                                        ' appending to it. Otherwise SI-IE-01 offers to delete it
                                        ' (Yes) or reuse it (No).
                                        If cTblH_KOPF_Holz.Rows(0)("ISRECH") > 0 Then
                                            Dim x As MsgBoxResult = C_MssgBox.Meldung("SI-IE-02{" & cTblH_KOPF_Holz.Rows(0)("NAME").ToString & "}{" & strZiel & "}", ucMssgBoxTyp.YesNo, "", "")
                                            If x <> MsgBoxResult.Yes Then Exit Sub
                                            gvImpFile.SetRowCellValue(gvImpFile.GetRowHandle(i), "ID_HAB_KOPF", cTblH_KOPF_Holz.Rows(0)("ID"))
                                        Else
                                            ' The list name for the message is read again by ID
                                            ' through a separate query.
                                            Select Case C_MssgBox.Meldung("SI-IE-01{" & DorlaVex.C_Data.Table("Select NAME From HAB_KOPF WHERE ID = " & cTblH_KOPF_Holz.Rows(0)("ID")).Rows(0)(0).ToString & "}{" & strZiel & "}", ucMssgBoxTyp.YesNoCancel, "", "")
                                                Case MsgBoxResult.Yes
                                                    If Not c_hab.Delete(cTblH_KOPF_Holz.Rows(0)("ID"), False, "") Then Exit Sub
                                                Case MsgBoxResult.No
                                                    gvImpFile.SetRowCellValue(gvImpFile.GetRowHandle(i), "ID_HAB_KOPF", cTblH_KOPF_Holz.Rows(0)("ID"))
                                                Case Else
                                                    Exit Sub
                                            End Select

                                        End If
                                    End If
                                    cTblH_KOPF_Holz = Nothing
                                Case Else
                                    Exit Sub
                            End Select
                        Else
                            ' With no list of that name, any list holding records from an earlier
                            ' import of a file with the same file name (path stripped) is found
                            ' here. Only the first such row is considered.
                            Dim cTblH_KOPF_Holz As DataTable = DorlaVex.C_Data.Table("Select HAB_KOPF.ID,SUM(CASE WHEN RECH_HOLZ_HAB.ID_RECH_KOPF IS NULL THEN 0 ELSE 1 END) AS ISRECH,HAB_KOPF.NAME From HAB_KOPF LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID LEFT JOIN IMPORT_FILES ON IMPORT_FILES.ID = HAB.ID_IMPORT_FILES LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID WHERE IMPORT_FILES.FILE_NAME='" & Replace(Path.GetFileName(FileName), "'", "''") & "' GROUP BY HAB_KOPF.ID,HAB_KOPF.NAME")
                            If cTblH_KOPF_Holz.Rows.Count <> 0 Then
                                If cTblH_KOPF_Holz.Rows(0)("ISRECH") > 0 Then
                                    Dim x As MsgBoxResult = C_MssgBox.Meldung("SI-IE-02{" & cTblH_KOPF_Holz.Rows(0)("NAME").ToString & "}{" & strZiel & "}", ucMssgBoxTyp.YesNo, "", "")
                                    If x <> MsgBoxResult.Yes Then Exit Sub
                                Else
                                    Select Case C_MssgBox.Meldung("SI-IE-01{" & cTblH_KOPF_Holz.Rows(0)("NAME").ToString & "}{" & If(strNewName = "", gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "LISTE"), strNewName) & "}", ucMssgBoxTyp.YesNoCancel, "", "")
                                        Case MsgBoxResult.Yes
                                            If Not c_hab.Delete(cTblH_KOPF_Holz.Rows(0)("ID"), False, "") Then Exit Sub
                                        ' No keeps the earlier list and still imports into a new
                                        ' or name-matched list.
                                        Case MsgBoxResult.No
                                        Case Else
                                            Exit Sub
                                    End Select

                                End If
                            End If
                            cTblH_KOPF_Holz = Nothing
                        End If
                        cTblHabExists = Nothing
                    End If
                    cTblH_KOPF = Nothing
                End If
            End If
        Next

        ' In the third pass, unchecked rows keep IdHab = 0 and are skipped by the check further
        ' down.
        For i As Integer = 0 To gvImpFile.RowCount - 1
            Dim IdHab As Integer = 0
            If gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "CHK") Then
                If gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID_HAB_KOPF").ToString = "" Then
                    Dim strZiel As String = gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ZIEL").ToString
                    If strNewName <> "" Then strZiel = strNewName
                    ' TOP 1 picks a single list even when several share the name.
                    Dim cTblH_KOPF As DataTable = DorlaVex.C_Data.Table("Select TOP 1 HAB_KOPF.ID From HAB_KOPF WHERE NAME = '" & Replace(strZiel, "'", "''") & "'" & IIf(bolListVerwenden, " AND ID_ACL =" & LanviVo.C_SharedData.ID_ACL, ""))
                    If cTblH_KOPF.Rows.Count = 0 Then
                        Dim strHabKopfProc As String = "wfp_HAB_KOPF_INS"
                        ' The stored procedure creates an empty list and returns its new ID in the
                        ' first cell. The UPDATE then sets the name and the DATUM_DU date taken
                        ' from the row's DATUM.
                        Dim dvDataReader As DataTable = DorlaVex.C_Data.Table(strHabKopfProc, New SqlParameter() {DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL), DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User), DorlaVex.C_Data.ParBindInt32("ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User)})

                        IdHab = dvDataReader.Rows(0)(0)
                        DorlaVex.C_Data.ExecuteSQL("UPDATE HAB_KOPF Set NAME = '" & Replace(strZiel, "'", "''") & "',DATUM_DU= " & CalbeTra.c_format.TransDate_toSQL(gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "DATUM").ToString) & " WHERE ID = " & IdHab)
                    Else
                        IdHab = cTblH_KOPF.Rows(0)("ID")
                    End If
                    cTblH_KOPF = Nothing
                Else
                    ' The ID is read as a string and converted implicitly to Integer.
                    IdHab = gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID_HAB_KOPF").ToString
                End If
            End If
            If IdHab <> 0 Then
                SplashScreenManager.ShowForm(Me, GetType(ValvaLia.WaitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Import ...")
                ' blnRetrn stays False once any run fails, so the message and the file move below
                ' only follow when every run succeeded.
                blnRetrn = Cl_Import_WFP.Run(cl_Imp, IdHab, IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0), FileName) AndAlso blnRetrn

                If blnRetrn Then
                    ' Each list ID is kept once, even when several rows import into the same list.
                    If Not lAlreadyImportedLists.Contains(IdHab) Then lAlreadyImportedLists.Add(IdHab)
                End If
                SplashScreenManager.CloseForm(False)

            End If
        Next

        ' This block runs only when every Run succeeded. It then calls SetVertragArray with an
        ' ID_HAB_KOPF filter for each imported list and moves the file.
        If blnRetrn Then
            bolChange = True

            C_MssgBox.Meldung("In-GL-23", ucMssgBoxTyp.Information, "", "")

            Dim iV_Id As Integer = 0
            For i As Integer = 0 To lAlreadyImportedLists.Count - 1
                c_hab.SetVertragArray(Nothing, "HAB.ID_HAB_KOPF = " & lAlreadyImportedLists(i), iV_Id, "HAB")
            Next
            If File.Exists(FileName) Then
                Try
                    ' The target is a subfolder next to the file: for C:\in\a.xml, the left part
                    ' "C:\in\" plus "importiert" plus "\a.xml" gives C:\in\importiert\a.xml.
                    Dim stRename As String = Strings.Left(FileName, InStrRev(FileName, "\")) & IIf(True, "importiert", "abgewiesen") & Mid(FileName, InStrRev(FileName, "\"))
                    ' An earlier file of the same name in the target folder is deleted first,
                    ' because File.Move fails when the destination exists.
                    If File.Exists(stRename) Then
                        File.Delete(stRename)
                    End If
                    File.Move(FileName, stRename)
                Catch
                    C_MssgBox.ucMssgBox(Err.Description, ucMssgBoxTyp.Severe, "", "")
                    Exit Sub
                End Try
            End If
        End If
        ' bolChange is a form-level flag. After a fully successful import it is set, so the form
        ' closes.
        If bolChange Then Close()

' This label is the target of the cancel branches in the second pass, and it skips both the import
' and Close.
EndOfProg:
    End Sub

    Private Sub bbiDetail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDetail.ItemClick
        ' The button does nothing until a file name is set.
        If FileName <> "" Then C_PrintXtra.OpenFile(FileName)
    End Sub

    ''' <summary>
    ''' The submenu is rebuilt from scratch. The first entry is a placeholder with Name 0, followed
    ''' by one entry per row of wfp_MODELS_REL_SEL with Tag = MODEL and Name = ID.
    ''' </summary>
    Private Sub InitModelle(pIdModels As Integer)
        ' The old items are disposed together with their Model_Changed handler before the links
        ' are cleared, so repeated calls do not leave handlers attached.
        CalneRio.C_Menu.DisposeItems(Me.bsiModelle.ItemLinks, AddressOf Model_Changed)

        Me.bsiModelle.ItemLinks.Clear()
        Dim barItem As BarButtonItem = New BarButtonItem(Me.rcMain.Manager, CStr(Me.ColString.Item("214")))
        barItem.Tag = ""
        barItem.Name = 0
        Dim barItemLink As BarItemLink = Me.bsiModelle.AddItem(barItem)
        AddHandler barItem.ItemClick, AddressOf Model_Changed
        Dim i As Integer
        Dim strProc As String = "wfp_MODELS_REL_SEL"
        Dim dvDataReader As DataTable = DorlaVex.C_Data.Table(strProc, New SqlParameter() {DorlaVex.C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User), DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL), DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, "IMPORT_IMPORTWFP")})

        For i = 0 To dvDataReader.Rows.Count - 1
            barItem = New BarButtonItem(Me.rcMain.Manager, dvDataReader.Rows(i).Item("NAME").ToString)
            barItem.Tag = dvDataReader.Rows(i).Item("MODEL").ToString
            barItem.Name = dvDataReader.Rows(i).Item("ID").ToString
            ' barItemLink stays on the placeholder unless a row's ID matches pIdModels. For
            ' example, pIdModels = 7 preselects the row whose ID is "7".
            If dvDataReader.Rows(i).Item("ID").ToString = pIdModels.ToString Then
                barItemLink = Me.bsiModelle.AddItem(barItem)
            Else
                Me.bsiModelle.AddItem(barItem)
            End If
            AddHandler barItem.ItemClick, AddressOf Model_Changed

        Next

        dvDataReader = Nothing

        ' A call with e = Nothing applies the preselected link, which is the placeholder when no
        ' ID matched.
        Model_Changed(barItemLink, Nothing)
    End Sub

    ''' <summary>
    ''' The handler takes two call forms: from InitModelle with a BarItemLink as sender and no event
    ''' args, or from a menu click with e set. Either way, the chosen item's Name (the model ID)
    ''' ends up on bsiModelle.Name, which bbiImport_ItemClick reads.
    ''' </summary>
    Private Sub Model_Changed(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        If e Is Nothing Then
            ' sender is typed Object, so .Item is resolved late-bound at run time.
            Me.bsiModelle.Caption = CStr(sender.Item.Caption)
            Me.bsiModelle.Tag = sender.Item.Tag
            Me.bsiModelle.Name = CStr(sender.Item.Name)
        Else
            Me.bsiModelle.Caption = e.Item.Caption
            Me.bsiModelle.Tag = e.Item.Tag
            Me.bsiModelle.Name = e.Item.Name
        End If

    End Sub


End Class
