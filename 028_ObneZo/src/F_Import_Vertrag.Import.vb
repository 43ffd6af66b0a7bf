' Event handlers of an import form that creates contract header records from the checked rows of a
' loaded import file shown in gvImpFile. The chosen import model lives in the bsiModelle submenu.
' InitModelle fills that submenu, and Model_Changed copies the chosen entry's caption, tag and ID
' into it. The mapping and import handlers then read bsiModelle.Name as the model ID. The import
' rejects model 0 and models whose data Cl_Import_Vertrag.CheckTbl refuses; for each checked row
' it inserts a header, sets its customer address and passes the row to Cl_Import_Vertrag.Run.
' After a fully successful import the source file is moved into an "importiert" subfolder and the
' form closes.
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen
Imports LanviVo
Imports DorlaVex
Imports CalneRio
Imports WfpNGgen
Imports JalviVia

Partial Public Class F_Import_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub gvMain1_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvImpFile.CustomDrawCell
        ' Negative row handles belong to non-data rows such as group rows, so only data cells are
        ' tinted.
        If e.RowHandle < 0 Then Exit Sub

        Dim color = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
        Dim vInfo As GridCellInfo = e.Cell
        ' The four listed columns keep their normal background, and every other column gets the
        ' skin's disabled-control colour.
        Select Case e.Column.FieldName
            Case "NUMMER", "ID_T_KAT_ADRESS", "CHK", "ID_ADR_KU"
            Case Else
                vInfo.Appearance.BackColor = color
        End Select
        vInfo = Nothing
    End Sub

    Private Sub bbiZuordnung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZuordnungHabDaten.ItemClick
        ' A non-numeric Name counts as model 0, the entry InitModelle adds with Name "0".
        ' InitModelle then rebuilds the menu and reselects the same ID, so the selection survives
        ' changes made in the mapping form.
        Dim idModel = CInt(IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0))
        Dim fImpZz As New F_Imp_Zuord_Vertrag
        fImpZz.Run(idModel)
        InitModelle(idModel)
    End Sub

    Private Sub bbiImport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiImport.ItemClick
        ' Commits a pending cell edit, so that a just-typed NUMMER or a ticked CHK is seen by the
        ' loop below.
        gvImpFile.CloseEditor()
        If IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0) = 0 Then
            C_MssgBox.Meldung("FE-IE-01", LanviVo.ucMssgBoxTyp.OkAbbrechen, "", "")
            Exit Sub
        End If

        If Not Cl_Import_Vertrag.CheckTbl(bsiModelle.Name) Then
            ' Modelldaten nicht vorhanden
            C_MssgBox.Meldung("FE-IE-02", LanviVo.ucMssgBoxTyp.OkAbbrechen, "", "")
            ' Opens the mapping form for the current model through the same handler as the ribbon
            ' button.
            bbiZuordnungHabDaten.PerformClick()
            Exit Sub
        End If
        Dim ret As Boolean = True
        Dim anyImported As Boolean = False
        ' RowCount and GetRowHandle walk the visible rows in display order, so rows hidden by a
        ' filter are not imported.
        For i As Integer = 0 To gvImpFile.RowCount - 1
            If Not gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "CHK") Then Continue For
            ' A duplicate contract number stops the whole import and leaves the offending cell in
            ' edit mode. Rows handled earlier in this loop stay imported, and the file is not
            ' moved.
            If Not c_vertrag.UniqueVertNummer(gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "NUMMER").ToString, 0) Then
                gvImpFile.FocusedRowHandle = gvImpFile.GetRowHandle(i)
                gvImpFile.FocusedColumn = gvImpFile.Columns("NUMMER")
                gvImpFile.ShowEditor()
                Exit Sub
            End If

            Dim typAdr As String = ""
            ' TYP is looked up only when a category is set; otherwise an empty type goes to the
            ' insert.
            If gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID_T_KAT_ADRESS").ToString <> "" Then
                typAdr = C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID = " & CLng(gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID_T_KAT_ADRESS")).ToString).Rows(0).Item(0).ToString
            End If
            ' The stored procedure creates the header and returns its new ID in the first cell of
            ' its result.
            Dim idKopfv As Integer =
                C_Data.Table("wfp_VERTRAG_KOPF_INS",
                             C_Data.ParBindInt32("pIdAcl", C_SharedData.ID_ACL),
                             C_Data.ParBindInt32("pIdUsers", C_SharedData.ID_User),
                             C_Data.ParBindInt32("pIdUsersAnderung", C_SharedData.ID_User),
                             C_Data.ParBindNVarCh("pNummer", 50, gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "NUMMER").ToString),
                             C_Data.ParBindNVarCh("pTypKatAdr", 10, typAdr)).Rows(0).Item(0)

            ' An empty ID_ADR_KU writes NULL; any other value passes through CLng before it is
            ' concatenated into the statement.
            C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET ID_ADR_KU = " &
                              If(gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID_ADR_KU").ToString = "", "NULL",
                                     CLng(gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID_ADR_KU")).ToString) &
                              " WHERE ID = " & idKopfv)

            SplashScreenManager.ShowForm(Me, GetType(ValvaLia.WaitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Import ...")
            ' Run is evaluated before AndAlso ret, so it is still called for every later checked
            ' row after a failure. The wait form is opened and closed once per row.
            ret = Cl_Import_Vertrag.Run(idKopfv, gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "ID"),
                     IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0), FileName) AndAlso ret
            anyImported = True
            SplashScreenManager.CloseForm(False)
        Next
        ' ret is True only if every checked row succeeded. anyImported is False if no row is checked.
        If ret AndAlso anyImported Then
            bolChange = True
            ' Daten importiert
            C_MssgBox.Meldung("In-GL-23", LanviVo.ucMssgBoxTyp.OK, "", "")
            If IO.File.Exists(FileName) Then
                Dim strZz As String
                Try
                    ' InStrRev finds the last backslash. Left keeps the folder including it, and
                    ' Mid restarts at that backslash, so C:\imp\a.csv becomes
                    ' C:\imp\importiert\a.csv. This branch runs only with ret True, so the IIf
                    ' yields "importiert" here.
                    strZz = Strings.Left(FileName, InStrRev(FileName, "\")) & IIf(ret, "importiert", "abgewiesen") & Mid(FileName, InStrRev(FileName, "\"))
                    ' IO.File.Move does not overwrite, so a file of the same name already in the
                    ' target folder is deleted first.
                    If IO.File.Exists(strZz) Then IO.File.Delete(strZz)
                    IO.File.Move(FileName, strZz)
                Catch
                    C_MssgBox.ucMssgBox(Err.Description, LanviVo.ucMssgBoxTyp.OkAbbrechen, "", "")
                    ' If the move fails, the form stays open because the Close below is skipped.
                    Exit Sub
                End Try
            End If
        End If
        ' The form closes whenever bolChange is True, including after the successful path above.
        If bolChange Then Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the import file only when a file name is set.
    ''' </summary>
    Private Sub bbiDetail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDetail.ItemClick
        If FileName <> "" Then
            C_PrintXtra.OpenFile(FileName)
        End If
    End Sub
    Private Sub InitModelle(pIdModels As Integer)

        Dim dt As DataTable
        ' The value -1 requests the standard model for IMPORT_IMPORTVERTRAG; if none is defined, 0
        ' is used.
        If pIdModels = -1 Then
            pIdModels = 0
            dt = C_Data.Table(C_Uni.StandardModel("IMPORT_IMPORTVERTRAG"))
            If dt.Rows.Count > 0 Then pIdModels = CInt(dt.Rows(0).Item(0))
            dt = Nothing
        End If
        ' Old items go to C_Menu.DisposeItems together with Model_Changed before their links are
        ' cleared, since every rebuild creates new items and attaches the handler again.
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()

        Dim bbiModel As BarButtonItem
        ' The first entry stands for no model, with Name "0" and an empty Tag. barLink points at
        ' it until a row with a matching ID is found, so an unknown pIdModels falls back to it.
        bbiModel = New BarButtonItem(rcMain.Manager, ColString("214"))
        bbiModel.Tag = ""
        bbiModel.Name = CStr(0)
        Dim barLink As BarItemLink
        barLink = bsiModelle.AddItem(bbiModel)
        AddHandler bbiModel.ItemClick, AddressOf Model_Changed
        Dim dtM As DataTable
        dtM = C_Data.Table("wfp_MODELS_REL_SEL",
                           C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                           C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                           C_Data.ParBindNVarCh("RELATION", 70, "IMPORT_IMPORTVERTRAG"))

        For i As Integer = 0 To dtM.Rows.Count - 1
            bbiModel = New BarButtonItem(rcMain.Manager, dtM.Rows(i).Item("NAME").ToString)
            bbiModel.Tag = dtM.Rows(i).Item("MODEL").ToString
            bbiModel.Name = dtM.Rows(i).Item("ID").ToString
            ' IDs are compared as strings, and only the matching row's link is kept for the
            ' selection below.
            If dtM.Rows(i).Item("ID").ToString = pIdModels.ToString Then
                barLink = bsiModelle.AddItem(bbiModel)
            Else
                bsiModelle.AddItem(bbiModel)
            End If
            AddHandler bbiModel.ItemClick, AddressOf Model_Changed
        Next
        dtM = Nothing

        ' Passing the link with e set to Nothing makes Model_Changed take the item from the link,
        ' which selects the requested model without a click.
        Model_Changed(barLink, Nothing)
    End Sub

    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)
        ' Direct calls pass a BarItemLink as sender and no event args, and sender.Item is resolved
        ' late-bound. Clicks supply the item through e instead.
        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
        End If
    End Sub

    Private Sub gvImpFile_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles gvImpFile.CustomRowCellEdit
        ' Only data cells of ID_ADR_KU in an editable view, with a category set, get a custom
        ' editor; all other cells keep the column's default.
        If gvImpFile.OptionsBehavior.Editable _
           AndAlso e.RowHandle >= 0 _
           AndAlso e.Column.FieldName = "ID_ADR_KU" _
           AndAlso gvImpFile.GetRowCellValue(e.RowHandle, "ID_T_KAT_ADRESS").ToString <> "" Then
            ' Runs only when ID_T_KAT_ADRESS is set. It must exist in T_KAT_ADRESS, otherwise
            ' Rows(0) throws.
            Dim table = CStr(C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID = " & CLng(gvImpFile.GetRowCellValue(e.RowHandle, "ID_T_KAT_ADRESS")).ToString).Rows(0).Item(0))
            Dim strFrom As String = ""
            Dim strWhere As String = ""
            ' The help view name is built from the category type: a TYP of X gives ADR_X_HELP. A
            ' true ACL_EMPTY passes ACL 0 instead of the user's ACL.
            C_Selection.MainFromWhere("ADR_" & table & "_HELP", strFrom, strWhere, CInt(IIf(gvImpFile.GetRowCellValue(e.RowHandle, "ACL_EMPTY"), 0, C_SharedData.ID_ACL)))
            Dim repos As RepositoryItemLookUpEdit
            ' A new lookup editor is built each time the event fires, listing ID and
            ' KURZBEZEICHNUNG sorted by name, with UniHelp attached to its KeyUp.
            repos = C_GridDX.FormatLookUpEdit(C_Data.Table("SELECT ADR.ID,ADR.KURZBEZEICHNUNG FROM " & strFrom & " WHERE " & strWhere & " ORDER BY ADR.KURZBEZEICHNUNG"), "KURZBEZEICHNUNG")
            AddHandler repos.KeyUp, AddressOf UniHelp
            e.RepositoryItem = repos
        End If
    End Sub

End Class
