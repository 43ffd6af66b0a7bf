' Imports mobile NG data files on this ribbon form. The import button first checks the chosen
' models and the loaded XML. It then settles clashes with existing HAB headers by reusing or
' deleting them, finds or creates a HAB header and lot header for each checked grid row, and hands
' each one to C_Imp_NG_mobile.Run. Once every run succeeds, it checks required fields, updates
' contracts, stores the file against each imported header, moves the files and closes the form.
' The two model menus hold the chosen model's ID in the sub item's Name, which the import reads
' back, and a custom cell draw highlights HAB rows that match the focused import row.
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraSplashScreen
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex

Partial Public Class F_Import_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Import "

    ''' <summary>
    ''' Works in two passes over the same grid rows. The first pass settles conflicts with existing
    ''' headers and records a reuse target in SPECIALIMPORT. The second pass imports, and it relies
    ''' on row i of the grid matching row i of the Kopfdaten table in dsMobileNgXML.
    ''' </summary>
    Private Sub bbiImport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiImport.ItemClick
        ' Commits any open cell edit so that the CHK, ZIEL and LOS values read below include the
        ' user's last change.
        gvImpFile.CloseEditor()

        ' The model menu stores the model ID in Name, and its default entry has Name 0, so leaving
        ' the default selected (or any non-numeric Name) stops the import here.
        If IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0) = 0 Then
            C_MssgBox.Meldung("FE-IE-01")
            Exit Sub
        End If

        Dim impNgMobile As New C_Imp_NG_mobile With {.FileName = FileName}
        Dim sSql As String
        Dim imp As New C_Imp("IMPORTNG", IIf(IsNumeric(bsiKopfModelle.Name), bsiKopfModelle.Name, 0)) With {.dsXML1 = dsMobileNgXML,
                                                                                                          .FileName1 = FileName}
        imp.FilldtFeld()

        ' When the XML tables do not fit the selected model, the user is sent straight to the
        ' field assignment instead of importing.
        If Not impNgMobile.CheckTbl(dsMobileNgXML, bsiModelle.Name) Then
            C_MssgBox.Meldung("FE-IE-02")
            bbiZuordnungHabDaten.PerformClick()
            Exit Sub
        End If

        Dim bolSetAuftragUpd As Boolean = False
        ' A result of 2 means contract data must be updated after the clash pass, and -1 aborts.
        ' Any other value continues without that update.
        Select Case imp.CheckFeld_NG("", False)
            Case 2
                bolSetAuftragUpd = True
            Case -1
                Exit Sub
        End Select

        'Delete
        Dim bolUniqHabName As Boolean = (c_hab.UniqHabNameChecking() = 1)

        For i = 0 To gvImpFile.RowCount - 1
            ' Resets every row, checked or not, so that a reuse choice left over from an earlier
            ' aborted click cannot leak into this import.
            gvImpFile.SetRowCellValue(gvImpFile.GetRowHandle(i), "SPECIALIMPORT", 0)
            ' Only checked rows that are not yet tied to a HAB header can clash with existing
            ' headers.
            If CBool(gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "CHK")) AndAlso gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID_HAB_KOPF").ToString() = "" Then
                Dim sTargetPath As String = gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "LISTE").ToString()
                Dim sZiel As String = gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ZIEL").ToString()
                Dim sLos As String = gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "LOS").ToString()

                ' The length limits of 50 for ZIEL and 20 for LOS abort the whole click. Rows
                ' already handled earlier in this loop keep whatever deletions were made for them.
                If Len(sZiel) > 50 Then
                    C_MssgBox.Meldung($"FE-GL-35{{{gvImpFile.Columns("ZIEL").Caption}: {sZiel} max.50 Zeichen}}$", g_ucMssgBoxTyp_Fehler)
                    Exit Sub
                End If

                If Len(sLos) > 20 Then
                    C_MssgBox.Meldung($"FE-GL-35{{{gvImpFile.Columns("LOS").Caption}: {sLos} max.20 Zeichen}}$", g_ucMssgBoxTyp_Fehler)
                    Exit Sub
                End If

                ' Pass j = 0 looks for a header with the same GUID as the file's UUID, and pass j
                ' = 1 looks for one with the same name as ZIEL. A reuse choice jumps past the
                ' second lookup.
                For j = 0 To 1
                    ' ISRECH counts the header's HAB rows that have an ID_RECH_KOPF in
                    ' RECH_HOLZ_HAB. For example, a header with three HAB rows of which one is
                    ' linked gives ISRECH = 1.
                    sSql = "Select HAB_KOPF.ID,SUM(CASE WHEN RECH_HOLZ_HAB.ID_RECH_KOPF IS NULL THEN 0 ELSE 1 END) AS ISRECH,HAB_KOPF.NAME From HAB_KOPF LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID " &
                           "LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID " &
                           "WHERE {0} " &
                           "GROUP BY HAB_KOPF.ID,HAB_KOPF.NAME"

                    If j = 0 Then
                        sSql = String.Format(sSql, "HAB_KOPF.GUID = '" & dsMobileNgXML.Tables("Kopfdaten").Rows(i).Item("UUID").ToString().Replace("'", "''") & "'")
                    ElseIf j = 1 Then
                        ' When UniqHabNameChecking returns 1, the name match is limited to headers
                        ' of the current ID_ACL, so equal names under another ACL do not clash.
                        sSql = String.Format(sSql, $"HAB_KOPF.NAME = '{sZiel.Replace("'", "''")}'{If(bolUniqHabName, " AND HAB_KOPF.ID_ACL =" & C_SharedData.ID_ACL, "")}")
                    End If
                    Dim dtHab As Data.DataTable = C_Data.Table(sSql)
                    If dtHab.Rows.Count <> 0 Then
                        ' A header with linked RECH_HOLZ_HAB rows is never offered for deletion.
                        ' The user can only import into it (Yes) or cancel the whole import.
                        If dtHab.Rows(0).Item("ISRECH") > 0 Then
                            If C_MssgBox.Meldung($"IN-IE-01{{{dtHab.Rows(0).Item("NAME").ToString()}}}{{{sZiel}}}", 4) = MsgBoxResult.Yes Then
                                gvImpFile.SetRowCellValue(gvImpFile.GetRowHandle(i), "SPECIALIMPORT", dtHab.Rows(0).Item("ID"))
                                GoTo vonhier
                            Else
                                Exit Sub
                            End If
                        Else
                            ' A header without linked rows can be deleted (Yes), reused as the
                            ' import target (No), or the click is abandoned (any other answer). A
                            ' failed delete also stops the import.
                            Select Case C_MssgBox.Meldung($"SI-IE-01{{{dtHab.Rows(0).Item("NAME").ToString()}}}{{{sZiel}}}", 3)
                                Case MsgBoxResult.Yes
                                    If Not c_hab.Delete(dtHab.Rows(0).Item("ID"), False, "") Then
                                        Exit Sub
                                    End If
                                Case MsgBoxResult.No
                                    gvImpFile.SetRowCellValue(gvImpFile.GetRowHandle(i), "SPECIALIMPORT", dtHab.Rows(0).Item("ID"))
                                    GoTo vonhier
                                Case Else
                                    Exit Sub
                            End Select
                        End If
                    End If
                    dtHab = Nothing
                Next
            End If
vonhier:

        Next

        If bolSetAuftragUpd Then
            imp.SetAuftragUpd(Me)
        End If

        'Import
        SplashScreenManager.ShowForm(Me, GetType(ValvaLia.WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormCaption("Import ...")

        Dim bolImportOk As Boolean = True
        Dim arrIDHAB_KOPF_IMPORTED As New ArrayList()
        Dim arrLOS_KOPF_IMPORTED As New ArrayList

        ' Second pass: unchecked rows keep iHab_Kopf_ID at 0 and are skipped by every step below.
        For i = 0 To gvImpFile.RowCount - 1
            Dim iHab_Kopf_ID As Integer = 0
            Dim iHab_Los_Kopf_ID As Integer = 0
            If CBool(gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "CHK")) Then
                If gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID_HAB_KOPF").ToString() = "" Then
                    Dim sTargetPath As String = gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "LISTE").ToString()
                    Dim sZiel As String = gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ZIEL").ToString()
                    Dim sUUID As String = dsMobileNgXML.Tables("Kopfdaten").Rows(i).Item("UUID")
                    Dim sDatum As String = c_format.to_string(gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "DATUM").ToString(), "dd.MM.yyyy")

                    ' A non-zero value here is the existing header the user chose to import into
                    ' during the first pass.
                    iHab_Kopf_ID = CType(gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "SPECIALIMPORT"), Integer)

                    'HAB_KOPF suchen bzw anlegen
                    If iHab_Kopf_ID = 0 Then
                        ' The file UUID is passed as the header GUID only when LISTE equals ZIEL.
                        ' Either way, the UUID is then stamped into IMP_MOBILE_UUID of the new
                        ' header.
                        iHab_Kopf_ID = C_Imp_NG_mobile.NeuerListenKopf(sZiel, IIf(sTargetPath = sZiel, sUUID, ""), sDatum)

                        sSql = "UPDATE HAB_KOPF Set IMP_MOBILE_UUID = '" & sUUID.Replace("'", "''") & "' WHERE ID = " & iHab_Kopf_ID
                        C_Data.ExecuteSQL(sSql)
                    End If
                Else
                    iHab_Kopf_ID = CType(gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID_HAB_KOPF").ToString(), Integer)

                    ' Prefixing "0" turns an empty cell into 0 and leaves a number unchanged: ""
                    ' becomes "0" and then 0, and "17" becomes "017" and then 17.
                    iHab_Los_Kopf_ID = CType("0" & gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID_HAB_LOS_KOPF").ToString(), Integer)
                End If
            End If

            'HAB_LOS_KOPF suchen bzw anlegen
            Dim sLOS As String = gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "LOS").ToString()
            ' A lot header is looked up or created only when the row has a HAB header, no lot
            ' header yet, and a non-empty LOS.
            If iHab_Kopf_ID <> 0 AndAlso iHab_Los_Kopf_ID = 0 AndAlso sLOS <> "" Then
                Dim dtHabLosKopf As Data.DataTable = C_Data.Table("SELECT ID FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = " & iHab_Kopf_ID & " AND LOSNR = '" & sLOS.Replace("'", "''") & "'")
                If dtHabLosKopf.Rows.Count = 0 Then
                    Const sSql1 = "wfp_HAB_LOS_KOPF_INS"
                    Dim parSql As SqlParameter() = {C_Data.ParBindInt32("ID_HAB_KOPF", iHab_Kopf_ID),
                                                C_Data.ParBindNVarCh("LOSNR", 20, sLOS),
                                                C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)}
                    ' The insert procedure returns the new lot header ID in the first cell of its
                    ' first row.
                    iHab_Los_Kopf_ID = C_Data.Table(sSql1, parSql).Rows(0)(0)
                Else
                    iHab_Los_Kopf_ID = dtHabLosKopf.Rows(0).Item("ID")
                End If
                dtHabLosKopf = Nothing
            End If

            If iHab_Kopf_ID <> 0 Then
                ' bolImportOk stays False once any row's run fails, so the follow-up checks need
                ' every run to succeed. A header whose own run failed is not collected.
                Dim bolRunOk As Boolean = impNgMobile.Run(dsMobileNgXML, iHab_Kopf_ID, IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0), imp,
                    gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "SPECIALIMPORT") <> 0, FileName)
                If Not bolRunOk Then
                    bolImportOk = False
                End If

                If bolRunOk AndAlso Not arrIDHAB_KOPF_IMPORTED.Contains(iHab_Kopf_ID) Then
                    arrIDHAB_KOPF_IMPORTED.Add(iHab_Kopf_ID)
                End If
            End If
        Next

        SplashScreenManager.CloseForm(False)

        ' Follow-up steps run only when no row's run failed. Setting bolChange makes the form
        ' close at the end of this handler.
        If bolImportOk Then

            bolChange = True
            Dim F_Hab As New F_Imp_HAB
            Dim bol_Check As Boolean = False
            ' The check for HAB rows without ID_T_QUASATOR runs only when the option
            ' IMPORT_KEIN_QUASATOR is not 0.
            Dim bol_NoQuasator As Boolean = C_Optionen.GetNumber("IMPORT_KEIN_QUASATOR") = 0
            Dim sPflichtfeld As String

            For i As Integer = 0 To arrIDHAB_KOPF_IMPORTED.Count - 1
                ' A non-empty result names a missing required field. The user is told, and the
                ' header is opened in F_Imp_HAB for completion; one form instance serves all
                ' headers and is disposed afterwards.
                sPflichtfeld = c_hab.Import_Pflichtfeld_Check(arrIDHAB_KOPF_IMPORTED(i))
                If Not bol_NoQuasator AndAlso C_Data.Table("SELECT TOP 1 ID FROM HAB WHERE ID_T_QUASATOR IS NULL AND ID_HAB_KOPF = " & arrIDHAB_KOPF_IMPORTED(i)).Rows.Count <> 0 Then
                    C_MssgBox.Meldung("IN-IE-02", g_ucMssgBoxTyp_Hinweis)
                End If
                If sPflichtfeld <> "" Then
                    bol_Check = True
                    C_MssgBox.ucMssgBox($"{sPflichtfeld} ist ein Pflichtfeld.{vbCrLf}Bitte vervollständigen Sie die Eingaben.", g_ucMssgBoxTyp_Fehler)
                    F_Hab.Run(arrIDHAB_KOPF_IMPORTED(i))
                End If
            Next
            F_Hab.Dispose()

            ' The general success message appears only when no header needed required fields
            ' completed.
            If Not bol_Check Then
                C_MssgBox.Meldung("In-GL-23", g_ucMssgBoxTyp_Hinweis)
            End If


            ' The same iVertragIDOld variable is passed to every call, once per imported header.
            Dim iVertragIDOld As Integer = 0
            For i As Integer = 0 To arrIDHAB_KOPF_IMPORTED.Count - 1
                c_hab.SetVertragArray(Nothing, "HAB.ID_HAB_KOPF = " & arrIDHAB_KOPF_IMPORTED(i), iVertragIDOld, "HAB")
            Next

            ' The file is stored against each imported header before the files are moved once. Any
            ' failure shows the error and returns without closing the form.
            If File.Exists(FileName) Then
                Try
                    For i As Integer = 0 To arrIDHAB_KOPF_IMPORTED.Count - 1
                        impNgMobile.SaveFileToDB(arrIDHAB_KOPF_IMPORTED(i))
                    Next

                    impNgMobile.MoveFiles()
                Catch
                    C_MssgBox.ucMssgBox(Err.Description, g_ucMssgBoxTyp_Fehler)
                    Exit Sub
                End Try
            End If

        End If

        If bolChange Then
            Close()
        End If

    End Sub

#End Region

#Region " DetailClick "
    Private Sub bbiDetail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDetail.ItemClick
        ' Does nothing until a file has been loaded into FileName.
        If FileName <> "" Then
            C_PrintXtra.OpenFile(FileName)
        End If
    End Sub

#End Region

#Region " InitModelle "
    ''' <summary>
    ''' Rebuilds the model menu for the IMPORT_IMPORTNGDATEI relation. Handlers on the old items are
    ''' released before the links are cleared. The first entry is a default with Name 0 and an empty
    ''' Tag, and the entry whose ID equals pIdModels becomes the selection, otherwise the default
    ''' does; if several match, the last one wins.
    ''' </summary>
    Private Sub InitModelle(pIdModels As Integer)
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()


        Dim iBarButtonItem As New BarButtonItem(rcMain.Manager, ColString("214"))
        With iBarButtonItem
            .Tag = ""
            .Name = 0
        End With
        Dim temps As BarItemLink
        temps = bsiModelle.AddItem(iBarButtonItem)

        AddHandler iBarButtonItem.ItemClick, AddressOf Model_Changed

        Const sql As String = "wfp_MODELS_REL_SEL"
        Dim parSql As SqlParameter() = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                        C_Data.ParBindNVarCh("RELATION", 70, "IMPORT_IMPORTNGDATEI")}

        Dim Table As Data.DataTable = C_Data.Table(sql, parSql)
        For i = 0 To Table.Rows.Count - 1
            iBarButtonItem = New BarButtonItem(rcMain.Manager, Table.Rows(i).Item("NAME").ToString)
            With iBarButtonItem
                .Tag = Table.Rows(i).Item("MODEL").ToString
                .Name = Table.Rows(i).Item("ID").ToString
            End With

            If Table.Rows(i).Item("ID").ToString = pIdModels.ToString Then
                temps = bsiModelle.AddItem(iBarButtonItem)
            Else
                bsiModelle.AddItem(iBarButtonItem)
            End If
            AddHandler iBarButtonItem.ItemClick, AddressOf Model_Changed
        Next
        Table = Nothing
        ' Applies the selection without a click by passing the link as sender and Nothing as the
        ' event args.
        Model_Changed(temps, Nothing)
    End Sub

    ''' <summary>
    ''' Copies caption, model (Tag) and ID (Name) of the chosen item onto the sub item. When called
    ''' directly, the sender is the BarItemLink; on a click, the item comes from e.
    ''' </summary>
    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
            Return
        End If
        bsiModelle.Caption = e.Item.Caption
        bsiModelle.Tag = e.Item.Tag
        bsiModelle.Name = e.Item.Name
    End Sub


    ''' <summary>
    ''' Same pattern as InitModelle for the IMP_KOPF_IMPORTNGDATEI relation. The ID it leaves in
    ''' bsiKopfModelle.Name is what the import passes to C_Imp.
    ''' </summary>
    Private Sub InitKopfModelle(pIdModels As Integer)
        CalneRio.C_Menu.DisposeItems(bsiKopfModelle.ItemLinks, AddressOf KopfModel_Changed)

        bsiKopfModelle.ItemLinks.Clear()


        Dim iBarButtonItem As New BarButtonItem(rcMain.Manager, ColString("214"))
        With iBarButtonItem
            .Tag = ""
            .Name = 0
        End With
        Dim temps As BarItemLink
        temps = bsiKopfModelle.AddItem(iBarButtonItem)

        AddHandler iBarButtonItem.ItemClick, AddressOf KopfModel_Changed

        Const sql As String = "wfp_MODELS_REL_SEL"
        Dim parSql As SqlParameter() = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                        C_Data.ParBindNVarCh("RELATION", 70, "IMP_KOPF_IMPORTNGDATEI")}

        Dim Table As Data.DataTable = C_Data.Table(sql, parSql)
        For i = 0 To Table.Rows.Count - 1
            iBarButtonItem = New BarButtonItem(rcMain.Manager, Table.Rows(i).Item("NAME").ToString)
            With iBarButtonItem
                .Tag = Table.Rows(i).Item("MODEL").ToString
                .Name = Table.Rows(i).Item("ID").ToString
            End With

            If Table.Rows(i).Item("ID").ToString = pIdModels.ToString Then
                temps = bsiKopfModelle.AddItem(iBarButtonItem)
            Else
                bsiKopfModelle.AddItem(iBarButtonItem)
            End If
            AddHandler iBarButtonItem.ItemClick, AddressOf KopfModel_Changed
        Next
        Table = Nothing
        KopfModel_Changed(temps, Nothing)
    End Sub

    Private Sub KopfModel_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiKopfModelle.Caption = sender.Item.Caption
            bsiKopfModelle.Tag = sender.Item.Tag
            bsiKopfModelle.Name = sender.Item.Name
            Return
        End If
        bsiKopfModelle.Caption = e.Item.Caption
        bsiKopfModelle.Tag = e.Item.Tag
        bsiKopfModelle.Name = e.Item.Name
    End Sub
#End Region

#Region " HAB "

    Private Sub gcHAB_Click(sender As Object, e As EventArgs) Handles gcHAB.Click

    End Sub

    ''' <summary>
    ''' Colours a HAB cell green when its row has the focused import row's non-empty GUID, or when
    ''' its first two visible columns equal the focused row's ZIEL and LOS. Because the test is per
    ''' row, every cell of a matching row is coloured.
    ''' </summary>
    Private Sub gvHAB_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvHAB.CustomDrawCell
        If e.RowHandle >= 0 AndAlso gvImpFile.FocusedRowHandle >= 0 Then 'DetailGruppe und Zeile selectiert

            'Feld GUID befüllt
            If sender.GetRowCellValue(e.RowHandle, "GUID").ToString() <> "" Then
                Dim sDetGUID As String = gvImpFile.GetRowCellValue(gvImpFile.FocusedRowHandle, "GUID").ToString()

                If sDetGUID <> "" AndAlso sDetGUID = sender.GetRowCellValue(e.RowHandle, "GUID").ToString Then
                    CType(e.Cell, GridCellInfo).Appearance.BackColor = Color.LightGreen
                End If
            End If

            If gvImpFile.GetFocusedRowCellValue("ZIEL").ToString() <> "" Then
                Dim sDetZIEL As String = gvImpFile.GetFocusedRowCellValue("ZIEL").ToString()

                If sDetZIEL = sender.GetRowCellValue(e.RowHandle, gvHAB.GetVisibleColumn(0).FieldName).ToString Then
                    Dim sDetLOS As String = gvImpFile.GetFocusedRowCellValue("LOS").ToString()
                    If sDetLOS = sender.GetRowCellValue(e.RowHandle, gvHAB.GetVisibleColumn(1).FieldName).ToString Then
                        CType(e.Cell, GridCellInfo).Appearance.BackColor = Color.LightGreen
                    End If
                End If
            End If
        End If
    End Sub

#End Region

End Class
