' Ribbon command handlers for the main form, each keyed on the current tree node returned by
' tlSelNodeKey. The selection-model and column-model commands share one pattern: they save the
' current model ID before opening a dialog, then rebuild the model submenu, and finally reselect
' by matching item Name against that ID. A submenu (bsiModel_Selektion, bsiModel_Spalten) keeps
' the active model's ID in Name, its data in Tag and its label in Caption. Other handlers toggle
' panels, run print preview, build a full-text result table in dtFullText, sync Outlook contacts,
' change grid columns or open address and web-user forms for the selected rows.
Imports DevExpress.Utils
Imports LanviVo
Imports CalneRio
Imports Outlook = Microsoft.Office.Interop.Outlook

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Opens the selection dialog for the current node's "SEL_" models, rebuilds that submenu, and
    ''' then reselects either the model the dialog left or a fallback.
    ''' </summary>
    Private Sub bbiSelektion_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSelektion.ItemClick
        Dim modellID_1 As Integer
        Dim ModelTag As String

        ' Name holds the active model ID only when it is numeric. Otherwise no model is active, so
        ' the ID is 0 and the tag is empty.
        If IsNumeric(bsiModel_Selektion.Name) Then
            modellID_1 = CInt(bsiModel_Selektion.Name)
            ModelTag = CStr(bsiModel_Selektion.Tag)
        Else
            modellID_1 = 0
            ModelTag = ""
        End If
        ' Keeps the pre-dialog ID so the code below can tell whether the chosen model is still the
        ' same one.
        Dim modellID_2 As Integer = modellID_1
        Dim frmS As New F_Selection
        Dim bolOK As Boolean = frmS.Run(tlSelNodeKey, "SEL_" & tlSelNodeKey, modellID_1, ModelTag)
        ' The submenu is rebuilt even when the dialog was cancelled, so ItemLinks reflects the
        ' current models before the search below.
        InitModelle_Selektion("SEL_" & tlSelNodeKey, ModelTag)
        If bolOK Then
            ' Single-line If/Else: with ID 0 and a non-empty tag, the ID becomes -1 so it matches
            ' a menu item named "-1"; in every other case the tag is cleared. For example, ID 0
            ' with tag "x" gives -1, and ID 5 gives tag "".
            If modellID_1 = 0 And ModelTag <> "" Then modellID_1 = -1 Else ModelTag = ""
            Dim Idx As Integer
            ' Linear search by Name text. If no item matches, Idx ends equal to Count.
            For Idx = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                If bsiModel_Selektion.ItemLinks(Idx).Item.Name.ToString = modellID_1.ToString Then Exit For
            Next

            ' No matching item, so the first menu entry is applied through Selection_Changed.
            If Idx = bsiModel_Selektion.ItemLinks.Count Then
                Selection_Changed(bsiModel_Selektion.ItemLinks(0), Nothing)
            ElseIf modellID_1 <> -1 AndAlso modellID_2 = modellID_1 Then
                bsiModel_Selektion.Name = bsiModel_Selektion.ItemLinks(Idx).Item.Name
                bsiModel_Selektion.Tag = bsiModel_Selektion.ItemLinks(Idx).Item.Tag
                bsiModel_Selektion.Caption = bsiModel_Selektion.ItemLinks(Idx).Item.Caption
            Else
                Selection_Changed(bsiModel_Selektion.ItemLinks(Idx), Nothing)
            End If
        End If
        frmS.Dispose()

    End Sub

    ''' <summary>
    ''' Captures the current grid or cockpit layout and a column list, lets the model dialog save
    ''' them under "VIEW_" plus the node key, optionally stores the preview-row setting on the
    ''' model, then rebuilds and reselects the column-model submenu.
    ''' </summary>
    Private Sub bbiModelle_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick

        Dim inxStr As System.IO.Stream = New System.IO.MemoryStream()
        Dim spaltenStr As String = ""
        ' A non-numeric Name means no active column model, so the ID is 0. IIf evaluates both
        ' arms, and the numeric string is converted to Integer on assignment.
        Dim modellID_1 As Integer = IIf(IsNumeric(bsiModel_Spalten.Name), bsiModel_Spalten.Name, 0)
        Dim modellID_2 As Integer = modellID_1
        Dim bolListViewNew As Boolean = False

        Select Case tlSelNodeKey()
            Case "COCKPIT"
                Dim uco As DevExpress.XtraEditors.XtraUserControl = GetUserControl()
                If uco Is Nothing Then Exit Sub
                CType(uco, ucCockpit).GetModel(spaltenStr, inxStr)

            Case Else
                If tlSelNodeKey.StartsWith("COCKPIT_") Then
                    ' InStr is 1-based, so Substring at that value starts just after the first
                    ' underscore. For example, "COCKPIT_ABC" gives InStr 8 and Substring(8) =
                    ' "ABC".
                    Dim ListViewName As String = tlSelNodeKey.Substring(InStr(tlSelNodeKey, "_"))
                    ' If the hosted control is not a ucCockpitGrid, both the stream and spaltenStr
                    ' stay empty, and the dialog then receives Nothing as its layout.
                    If xtpUserControl.Controls.Count > 0 AndAlso TypeOf (xtpUserControl.Controls(0)) Is ucCockpitGrid Then
                        Dim uCockpit As ucCockpitGrid
                        uCockpit = CType(xtpUserControl.Controls(0), ucCockpitGrid)
                        spaltenStr = ListViewName
                        uCockpit.gcData.MainView.SaveLayoutToStream(inxStr, OptionsLayoutBase.FullLayout)
                    End If
                ElseIf (tlSelNodeKey.StartsWith("CN") AndAlso C_Main_TreeView.tvNode_TypLV(tlSelNodeKey) = "LV") Or C_Main_TreeView.tvNode_TypLV(tlSelNodeKey) = "CUSTOM_LV" Then
                    gcLV.MainView.SaveLayoutToStream(inxStr, OptionsLayoutBase.FullLayout)
                    spaltenStr = ""
                    bolListViewNew = True
                ElseIf Mid(tlSelNodeKey, 1, 11) = "FREIOBJEKTE" Then
                    gcLV.MainView.SaveLayoutToStream(inxStr, OptionsLayoutBase.FullLayout)
                    spaltenStr = ""
                    bolListViewNew = True
                Else
                    gcLV.MainView.SaveLayoutToStream(inxStr, OptionsLayoutBase.FullLayout)
                    Dim mal As New ArrayList
                    For IDx As Integer = 0 To gvMain.Columns.Count - 1
                        If gvMain.Columns(IDx).Visible Then
                            ' Column tags must end in an integer after their first underscore.
                            ' Visible columns tagged "X_12" and "X_7" give "12;7".
                            spaltenStr &= IIf(spaltenStr = "", "", ";") & Convert.ToInt32(Mid(CStr(gvMain.Columns(IDx).Tag), InStr(CStr(gvMain.Columns(IDx).Tag), "_") + 1))
                        End If
                    Next
                End If
        End Select

        Dim frmM As New F_ModelsDX
        ' A layout stream is only handed over when there is a column string or a list-view flag;
        ' otherwise Nothing is passed.
        Dim bolOK As Boolean = frmM.Run("VIEW_" & tlSelNodeKey, spaltenStr, modellID_1, If(spaltenStr <> "" Or bolListViewNew, inxStr, Nothing))
        If bolOK Then

            ' The preview-row definition kept in bbiPreviewSpalten.Tag is written to the MODELS
            ' row of the model the dialog left in modellID_1.
            If Not bbiPreviewSpalten.Tag Is Nothing Then
                Dim plr_row = CType(bbiPreviewSpalten.Tag, CalbeTra.MyList)
                Dim bolRowFormat As Boolean = True
                ' The leading "0" keeps the SQL valid: ID 12 yields "ID=012", which compares as
                ' 12.
                Dim dbt As DataTable = DorlaVex.C_Data.Table("SELECT MODEL_PREVIEWROW FROM MODELS WHERE ID=0" & modellID_1)
                ' bolRowFormat stays True when no row exists or the stored preview row differs,
                ' and in that case PREVIEWROW_FORMAT is reset to NULL.
                If dbt.Rows.Count > 0 Then bolRowFormat = plr_row.Tag <> dbt.Rows(0).Item("MODEL_PREVIEWROW").ToString
                dbt = Nothing
                ' An empty tag writes NULL and leaves PREVIEWROW_FORMAT unchanged, because the
                ' format clause only sits in the non-empty branch. Single quotes are doubled for
                ' the SQL literal.
                DorlaVex.C_Data.ExecuteSQL("UPDATE MODELS SET MODEL_PREVIEWROW =" & If(plr_row.Tag = "", "NULL", "'" & Replace(plr_row.Tag, "'", "''") & "'" & If(bolRowFormat, ", PREVIEWROW_FORMAT = NULL ", "")) & " WHERE ID =0" & modellID_1 & " ")
                ' Reloads the preview-row model from the database so the Tag matches what was just
                ' stored.
                bbiPreviewSpalten.Tag = LoadPreviewRowModel(modellID_1)
            End If
        End If
        frmM.Dispose()

        Select Case tlSelNodeKey()
            Case "COCKPIT"
                ' Cockpit module settings are saved only for a confirmed dialog with a non-zero
                ' model ID.
                If bolOK And modellID_1 <> 0 Then
                    Dim uco As DevExpress.XtraEditors.XtraUserControl = GetUserControl()
                    If uco IsNot Nothing Then CType(uco, ucCockpit).SaveModel_Modules(modellID_1)
                End If
        End Select

        InitModelle_Spalten("VIEW_" & tlSelNodeKey)
        Dim modIDx As Integer
        For modIDx = 0 To bsiModel_Spalten.ItemLinks.Count - 1
            If bsiModel_Spalten.ItemLinks(modIDx).Item.Name.ToString = modellID_1.ToString Then Exit For
        Next

        ' Same reselection rules as the selection handler: fall back to the first item, refresh
        ' the submenu for an unchanged ID, or apply through Model_Changed.
        If modIDx = bsiModel_Spalten.ItemLinks.Count Then
            Model_Changed(bsiModel_Spalten.ItemLinks(0), Nothing)
        ElseIf modellID_1 <> -1 AndAlso modellID_2 = modellID_1 Then
            bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks(modIDx).Item.Caption
            bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks(modIDx).Item.Tag
            bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks(modIDx).Item.Name
        Else
            Model_Changed(bsiModel_Spalten.ItemLinks(modIDx), Nothing)
        End If

    End Sub

    Private Sub bciHtmlPreview_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciHtmlPreview.CheckedChanged

        ' Showing both panels before RefreshDataPreview gives the preview a sized area to render
        ' into.
        If bciHtmlPreview.Checked Then
            'VisibleBereich initialisieren, da es sonst zu vertikalem Scrollen kommt und Layoutfehlern
            sccGrid.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
            RefreshDataPreview()
        Else
            sccGrid.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
        End If
    End Sub

    Private Sub bciFindenView_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFindenView.CheckedChanged
        ' The find panel's permanent visibility follows the check item's state.
        gvMain.OptionsFind.AlwaysVisible = CType(e.Item, DevExpress.XtraBars.BarCheckItem).Checked
    End Sub

    Private Sub bciFullView_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFullView.CheckedChanged
        ' Full view shows only Panel2 of sccMain; unchecking shows both panels again.
        If bciFullView.Checked Then
            sccMain.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel2
        Else
            sccMain.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        End If
    End Sub


    Private Sub bbiNews_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNews.ItemClick
        C_News.ShowNewsInfo(False)
    End Sub

    Private Sub bbiExport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExport.ItemClick

    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Dim tlNode As String = ""
        If Not nbc_tl.FocusedNode Is Nothing Then tlNode = nbc_tl.FocusedNode.GetDisplayText(0)
        ' Print-preview settings are stored per node under "PREVIEWPRINT_" plus the node key. They
        ' are read here, passed to DruckPreview, and written back under the same key afterwards.
        Dim lv_prn As Byte() = c_LetzteWerte.getBinary("PREVIEWPRINT_" & tlSelNodeKey())
        Dim xMs As New System.IO.MemoryStream()
        If lv_prn IsNot Nothing Then xMs = New System.IO.MemoryStream(lv_prn)

        JalviVia.C_PrintXtra.DruckPreview(gcLV, tlNode, 1, lv_prn)
        c_LetzteWerte.setBinary("PREVIEWPRINT_" & tlSelNodeKey(), lv_prn)
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub rpgExport_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick

        ' Opens the export popup at the mouse cursor.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    Private Sub rpgSelektion_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgSelektion.CaptionButtonClick

        ' pmModelle is one shared popup, so it is cleared and refilled from the selection submenu
        ' each time. When the group is disabled it stays empty and is not shown.
        pmModelle.ClearLinks()
        If rpgSelektion.Enabled Then

            For i As Integer = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                pmModelle.ItemLinks.Add(bsiModel_Selektion.ItemLinks(i).Item)
            Next

            pmModelle.ShowPopup(Control.MousePosition)
        End If
    End Sub

    Private Sub rpgViewn_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgView.CaptionButtonClick

        pmModelle.ClearLinks()
        ' Refills the shared popup with the column-model items.
        For i As Integer = 0 To bsiModel_Spalten.ItemLinks.Count - 1
            pmModelle.ItemLinks.Add(bsiModel_Spalten.ItemLinks(i).Item)
        Next

        pmModelle.ShowPopup(Control.MousePosition)
    End Sub

    Private Sub rpgKombiModel_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgKombiModel.CaptionButtonClick

        pmModelle.ClearLinks()
        ' Refills the shared popup with the combined-model items.
        For i As Integer = 0 To bsiKombiModell.ItemLinks.Count - 1
            pmModelle.ItemLinks.Add(bsiKombiModell.ItemLinks(i).Item)
        Next

        pmModelle.ShowPopup(Control.MousePosition)

    End Sub


    Private Sub bbiFullTextSearch_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFullTextSearch.ItemClick

        ' Without full-text support installed, only a message is shown.
        If Not c_SharedData.isFullTextInstalled Then
            c_MssgBox.Meldung("FE-GL-19", ucMssgBoxTyp.Pfeil)
        Else
            ' The previous search text is offered again only while a full-text result table still
            ' exists.
            Dim tagStr As String = CStr(IIf(bbiFullTextSearch.Tag Is Nothing OrElse dtFullText Is Nothing, "", bbiFullTextSearch.Tag))

            Dim frmS As New F_InputBox
            If frmS.Run("", bbiFullTextSearch.Caption, tagStr, "") Then
                ' An empty search clears dtFullText and refreshes the grid.
                If tagStr = "" Then
                    dtFullText = Nothing
                    gvMain.RefreshData()
                Else
                    frmS.Dispose()
                    bbiFullTextSearch.Tag = tagStr
                    Dim SqlCp As String = ""
                    ' The SQL builder is chosen by node key and combines MainFrom and MainWhere
                    ' with the search text. For any other node, SqlCp stays empty.
                    If Mid(tlSelNodeKey, 1, 3) = "ADR" Then
                        SqlCp = MidetorNGgen.C_Gen.SQLAdr("", MainFrom, MainWhere, tagStr)
                    ElseIf tlSelNodeKey() = "WALDPFLEGEVERTRAGE" Then
                        SqlCp = MidetorNGgen.C_Gen.SQLWPV("", MainFrom, MainWhere, tagStr)
                    ElseIf tlSelNodeKey() = "HAB" OrElse (tlSelNodeKey.StartsWith("HAB_KOMBI_")) Then
                        SqlCp = MidetorNGgen.C_Gen.SQLHAB("", MainFrom, MainWhere, tagStr)
                    ElseIf tlSelNodeKey() = "WARENKATALOG" Then
                        SqlCp = MidetorNGgen.C_Gen.SqlWarenKatalog("", MainFrom, MainWhere, tagStr)
                    End If
                    dtFullText = DorlaVex.C_Data.Table(SqlCp)
                    ' The first result column becomes the primary key, which DataTable requires
                    ' before rows can be looked up with Rows.Find.
                    Dim key(0) As DataColumn
                    key(0) = dtFullText.Columns(0)
                    dtFullText.PrimaryKey = key
                    gvMain.RefreshData()
                End If
            End If
            frmS.Dispose()
        End If

    End Sub

    Private Sub bbiOutlookContactSynch_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOutlookContactSynch.ItemClick
        ' GetSelectedIDs returns an empty string when nothing is selected, which triggers the
        ' "FE-GL-01" message.
        Dim EntityIDs As String = GetSelectedIDs()
        If EntityIDs = "" Then
            c_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Pfeil)
        Else
            C_Adr.SyncOutlookContacts(Me, EntityIDs)
        End If
    End Sub

    ''' <summary>
    ''' Returns the default Contacts folder, going through the active explorer's session when one
    ''' exists and through the MAPI namespace otherwise. On any error it shows the message and
    ''' returns Nothing.
    ''' </summary>
    Private Function GetOutlookMapiFolder(ByVal outlookApp As Outlook.Application) As Outlook.MAPIFolder
        'https://www.codeproject.com/Articles/30697/Synchronizing-Outlook-Contacts-to-Database

        Dim mapiFolder As Outlook.MAPIFolder = Nothing

        Try

            If outlookApp.ActiveExplorer Is Nothing = True Then
                mapiFolder = outlookApp.GetNamespace("MAPI").GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            Else
                mapiFolder = outlookApp.ActiveExplorer.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            End If

        Catch comEx As System.Runtime.InteropServices.COMException
            c_MssgBox.ucMssgBox("$Fehler [com] beim Zugriff auf Outlook-Kontakte:" & vbCrLf & comEx.Message & vbCrLf & vbCrLf & comEx.ToString())

        Catch ex As Exception
            c_MssgBox.ucMssgBox("$Fehler beim Zugriff auf Outlook-Kontakte:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.ToString())

        End Try

        Return (mapiFolder)
    End Function

    Private Sub bbiLvSpalten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiListViewSpalten.ItemClick
        ' For cockpit nodes, only a ucCockpit opens its own column chooser; any other control type
        ' falls through and nothing happens.
        If tlSelNodeKey.StartsWith("COCKPIT") Then
            Dim objUsercontrol As DevExpress.XtraEditors.XtraUserControl = GetUserControl()
            If objUsercontrol Is Nothing Then Exit Sub
            If TypeOf objUsercontrol Is ucCockpit Then
                CType(objUsercontrol, ucCockpit).ShowColumnChooser()
                Exit Sub
            End If
        Else

            Dim mal As New ArrayList
            For i As Integer = 0 To gvMain.Columns.Count - 1
                If gvMain.Columns(i).Visible Then
                    ' Builds the list of visible column IDs from the same "prefix_number" tags
                    ' used for model column strings.
                    mal.Add(Convert.ToInt32(Mid(CStr(gvMain.Columns(i).Tag), InStr(CStr(gvMain.Columns(i).Tag), "_") + 1)))
                End If
            Next

            Dim frmC As New CalneRio.F_ColumnSelect

            ' mal is passed as a reference to an ArrayList, so the column string built below
            ' reflects whatever the dialog leaves in it.
            If frmC.Run(tlSelNodeKey, mal, cbMain) Then

                Dim lvTag As String = ""
                ' Collects distinct selected row IDs as a comma list. Wrapping both sides in
                ' commas prevents partial matches: with lvTag "12", ID 1 tests ",1," against
                ' ",12," and is added.
                If gcLV.Visible Then
                    For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                        If gvMain.GetSelectedRows(i) >= 0 Then
                            If InStr(String.Format(",{0},", lvTag), String.Format(",{0},", gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID"))) = 0 Then lvTag &= IIf(lvTag = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID")
                        End If
                    Next
                End If

                ' Rebuilds the column-model Tag in the same "id;id" form that the model dialog
                ' receives.
                bsiModel_Spalten.Tag = ""
                For x As Integer = 0 To mal.Count - 1
                    bsiModel_Spalten.Tag = bsiModel_Spalten.Tag & IIf(bsiModel_Spalten.Tag = "", "", ";") & mal.Item(x)
                Next
                Dim GridLayoutSettings = New JalviVia.C_GridSettings(gvMain)
                ' Formatting rules are captured before the columns are cleared and restored after
                ' RefreshListView recreates them, passing lvTag along with the refresh.
                GridLayoutSettings.StoreFormatingRules()
                gvMain.Columns.Clear()
                RefreshListView(lvTag)
                GridLayoutSettings.RestoreFormatingRules()

                ' GroupSummary Existierende prüfen, bei fehlenden Spaltennamen löschen
                For IDx As Integer = gvMain.GroupSummary.Count - 1 To 0 Step -1

                    ' The loop runs backwards, so removing a summary does not shift entries not
                    ' yet visited. Summaries whose field no longer has a column are dropped.
                    If gvMain.GroupSummary(IDx).FieldName <> "" Then
                        Dim FieldName As String = gvMain.GroupSummary(IDx).FieldName
                        If gvMain.Columns(FieldName) Is Nothing Then
                            gvMain.GroupSummary.Remove(gvMain.GroupSummary(IDx))
                        End If
                    End If
                Next

            End If
            frmC.Dispose()
        End If
    End Sub
    Private Sub bbiIZ_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiIZ.ItemClick
        c_mdiRun.RunF_IZ(tlSelNodeKey)
    End Sub

    Private Sub bbiAdrJournal_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdrJournal.ItemClick
        Dim SelectedIDs As String = ""
        If gcLV.Visible Then
            ' Only the focused data row counts: a negative handle, or a hidden grid, leaves no ID.
            If gvMain.FocusedRowHandle >= 0 Then
                SelectedIDs = gvMain.GetFocusedRowCellValue("ID")
            End If
        End If
        If SelectedIDs = "" Then
            c_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Pfeil)
        Else
            ' Opens the address form on the journal tab, read-only according to node rights, and
            ' refreshes the list for that ID when the form returns True.
            If C_Adr.RunAdrFormTab(Me, CInt(SelectedIDs), c_Rights.IsNodeReadOnly(tlSelNodeKey), "Journal", 0, "NEW") Then RefreshListView(SelectedIDs)
        End If
    End Sub

    Private Sub bbiWebBenutzer_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWebBenutzer.ItemClick
        Dim EntityIDs As String = GetSelectedIDs()
        If EntityIDs = "" Then
            c_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Pfeil)
        Else
            Dim frmW As New F_WEB_Benutzer
            ' A confirmed web-user dialog refreshes the list with an empty ID list.
            If frmW.Run(False, EntityIDs, True) Then RefreshListView("")
            frmW.Dispose()
        End If
    End Sub

End Class
