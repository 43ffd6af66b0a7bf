' Drives the main grid view gvMain on the ribbon form: it builds row preview text, colours rows,
' applies the full-text filter, rebuilds the list after a column move, fills the selection-model
' submenu and assembles the grid context menus from ribbon buttons. Most handlers first read the
' selected tree key from tlSelNodeKey, which decides which rules apply. Columns are matched by the
' part of their Tag after the first underscore, and both the preview setting and the column order
' use a semicolon list of these keys. Ribbon and menu items carry their data in Tag and Name, and
' the handlers read it back from there.
Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports CalneRio
Imports WfpSVGImageGallery

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    '---------------------------------------------- Fulltextssuche

#Region "Events"

    '---------------------------------------------- Events
    Private Sub gvMain_CalcPreviewText(sender As Object, e As CalcPreviewTextEventArgs) Handles gvMain.CalcPreviewText
        '==> Analog zur Spaltensicht
        If bbiPreviewSpalten.Tag Is Nothing Then Exit Sub

        ' The setting lives in the Tag of bbiPreviewSpalten: its Tag holds a semicolon list of
        ' column keys, and a non-empty Name holds a template instead. An empty Tag turns the
        ' preview off even when a template exists.
        Dim PreviewSetting As CalbeTra.MyList
        PreviewSetting = CType(bbiPreviewSpalten.Tag, CalbeTra.MyList)
        If PreviewSetting.Tag = "" Then Exit Sub
        Dim CurRow As System.Data.DataRow
        ' GetDataRow yields Nothing for handles that have no backing DataRow, such as group rows,
        ' so those rows get no preview.
        CurRow = gvMain.GetDataRow(e.RowHandle)
        If CurRow Is Nothing Then Exit Sub

        If PreviewSetting.Name = "" Then
            Dim li As New List(Of String)
            ' Empty entries from doubled or trailing semicolons are skipped, and a key with no
            ' matching column is silently dropped.
            Dim spalten() As String = Split(PreviewSetting.Tag, ";")
            For y As Integer = 0 To spalten.Length - 1
                If Not spalten(y) = "" Then
                    For x As Integer = 0 To gvMain.Columns.Count - 1
                        ' The column key is the Tag text after the first "_", so "COL_12" gives
                        ' "12". A Tag without an underscore makes InStr return 0, and Mid then
                        ' returns the whole Tag.
                        Dim ColnameTag As String = Mid(gvMain.Columns(x).Tag, InStr(gvMain.Columns(x).Tag, "_") + 1)
                        If spalten(y) = ColnameTag Then
                            ' An empty cell value shows as "<leer>". Only the first column with a
                            ' matching key is used.
                            li.Add(If(CurRow(gvMain.Columns(x).FieldName).ToString = "", "<leer>", CurRow(gvMain.Columns(x).FieldName).ToString))
                            Exit For
                        End If
                    Next
                End If
            Next
            ' For example, keys "12;;7" with values "Meier" and "" give "Meier;<leer>".
            e.PreviewText = String.Join(";", li.ToArray)
        Else
            '==> Neue Variante
            Dim buffer As String = PreviewSetting.Name
            ' Placeholders are <<vN>> for the cell value and <<cN>> for the column caption, where
            ' N is the numeric column key.
            Dim rgx As New Regex("<<(v|c)\d+>>")
            Dim mc As MatchCollection = rgx.Matches(buffer)
            For y As Integer = 0 To mc.Count - 1
                ' Removing all angle brackets turns "<<v12>>" into "v12", which splits into the
                ' filter "v" and the key "12".
                Dim match As String = Replace(Replace(mc(y).Value, ">", ""), "<", "")
                Dim tvFilter As String = Strings.Left(match, 1)
                Dim tvString As String = match.Substring(1)

                For x As Integer = 0 To gvMain.Columns.Count - 1
                    Dim ColnameTag As String = Mid(gvMain.Columns(x).Tag, InStr(gvMain.Columns(x).Tag, "_") + 1)
                    If tvString = ColnameTag Then
                        If tvFilter = "v" Then
                            ' Replace swaps every occurrence of the placeholder at once, so a
                            ' repeated placeholder is already filled when its later match comes
                            ' up. A placeholder without a matching column stays literally in the
                            ' text.
                            buffer = Replace(buffer, mc(y).Value, If(CurRow(gvMain.Columns(x).FieldName).ToString = "", "<leer>", CurRow(gvMain.Columns(x).FieldName).ToString))
                            Exit For
                        ElseIf tvFilter = "c" Then
                            buffer = Replace(buffer, mc(y).Value, gvMain.Columns(x).Caption)
                            Exit For
                        End If
                        Exit For
                    End If
                Next
            Next
            ' For example, "Kunde: <<v3>> (<<c3>>)" with key 3 holding "Meier" and captioned
            ' "Name" becomes "Kunde: Meier (Name)".
            e.PreviewText = buffer
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the selection-model submenu. It adds a default entry (Tag "", Name "0"), then the
    ''' optional current selection (Tag holding the where text, Name "-1"), then one entry per
    ''' stored model (Tag holding the model, Name holding its ID). Every entry raises
    ''' Selection_Changed.
    ''' </summary>
    Private Sub InitModelle_Selektion(ByVal strRelation As String, ByVal SelektionWhere As String)
        '--------------------------------------------------- Selektionsmodelle abfragen
        CalneRio.C_Menu.DisposeItems(bsiModel_Selektion.ItemLinks, AddressOf Selection_Changed)

        ' The old items go through C_Menu.DisposeItems together with the shared handler before the
        ' links are cleared, so each call starts from an empty submenu.
        bsiModel_Selektion.ItemLinks.Clear()

        '--------------------------------------------------- Trick
        '==> Bei den KOMBI_Selektionen kann es keine "gespeicherten" Modelle geben
        If strRelation.Contains("SEL_HAB_KOMBI_") Then strRelation = "SEL_HAB"

        Dim bbiTmp As BarButtonItem
        bbiTmp = New BarButtonItem(rcMain.Manager, CType(ColString("215"), String))
        AddHandler bbiTmp.ItemClick, AddressOf Selection_Changed
        bbiTmp.Tag = ""
        bbiTmp.Name = CType(0, String)
        bsiModel_Selektion.AddItem(bbiTmp)

        '==> Selektion (ohne ID ... wird dynamisch behandelt)
        If SelektionWhere <> "" Then
            bbiTmp = New BarButtonItem(rcMain.Manager, "(Selektion)$")
            AddHandler bbiTmp.ItemClick, AddressOf Selection_Changed
            bbiTmp.Tag = SelektionWhere
            bbiTmp.Name = "-1"
            bbiTmp.ImageOptions.SvgImage = bsiModel_Selektion.ImageOptions.SvgImage
            bsiModel_Selektion.AddItem(bbiTmp)
        End If

        Dim sqlstr As String
        sqlstr = "wfp_MODELS_REL_SEL"
        ' The stored procedure is filtered by the current user, the ACL and the relation, which is
        ' passed as an NVarChar of length 70. Each result row must supply NAME, MODEL and ID.
        Dim params() = {
            C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
            C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
            C_Data.ParBindNVarCh("RELATION", 70, strRelation)
        }
        Dim arrModel As DataTable = C_Data.Table(sqlstr, params)
        ' Model entries keep the row order returned by the procedure.
        For i As Integer = 0 To arrModel.Rows.Count - 1
            bbiTmp = New BarButtonItem(rcMain.Manager, arrModel.Rows(i)("NAME").ToString())
            AddHandler bbiTmp.ItemClick, AddressOf Selection_Changed
            bbiTmp.Tag = arrModel.Rows(i)("MODEL").ToString()
            bbiTmp.Name = arrModel.Rows(i)("ID").ToString()
            bbiTmp.ImageOptions.SvgImage = bsiModel_Selektion.ImageOptions.SvgImage
            bsiModel_Selektion.AddItem(bbiTmp)
        Next
        arrModel = Nothing
    End Sub


    Private Sub gvMain_DoubleClick(sender As Object, e As EventArgs) Handles gcLV.DoubleClick
        ' Check Table Rowclick
        Dim pos As DXMouseEventArgs = e
        Dim gv = gvMain
        ' The hit test limits the edit action to real data rows, so double clicks on headers,
        ' group rows or empty space do nothing.
        Dim ghi = gv.CalcHitInfo(pos.Location)
        If ghi.InDataRow Then bbiBearbeiten.PerformClick()
    End Sub

#End Region

#Region "Spaltensynchronisierung"

    '==> Spalten nur synchronisieren wenn View aus ist.
    Private Sub gvMain_ColumnPositionChanged(sender As Object, e As EventArgs) Handles gvMain.ColumnPositionChanged
        ' Moves that leave a column hidden or grouped do not trigger a rebuild.
        If DirectCast(sender, GridColumn).VisibleIndex = -1 Then Exit Sub
        If DirectCast(sender, GridColumn).GroupIndex <> -1 Then Exit Sub

        '==> CustomLV oder FreiObjekt
        If tlSelNodeKey().StartsWith("CN") AndAlso C_Main_TreeView.tvNode_TypLV(tlSelNodeKey()) = "LV" Then Exit Sub
        ' Custom list views, FREIOBJEKTE nodes and the MITARBEIT_UBERSICHT node keep their columns
        ' without synchronisation.
        If Mid(tlSelNodeKey, 1, 11) = "FREIOBJEKTE" Then Exit Sub
        If tlSelNodeKey() = "MITARBEIT_UBERSICHT" Then Exit Sub

        '==> Erweiterte Auswahl
        Dim strSelected As String = ""
        If gcLV.Visible Then
            For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                If gvMain.GetSelectedRows(i) >= 0 Then
                    ' Builds a comma list of the selected row IDs and skips negative (group)
                    ' handles. Padding both sides with commas keeps "1" from matching inside "12",
                    ' so each ID appears only once.
                    If InStr($",{strSelected},", $",{gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID")},") = 0 Then strSelected += IIf(strSelected = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows(i))("ID")
                End If
            Next
        End If

        Dim ColumnList As New ArrayList
        For i As Integer = 0 To gvMain.VisibleColumns.Count - 1
            ' Each visible column's Tag suffix must be an integer, or Convert.ToInt32 throws.
            ColumnList.Add(Convert.ToInt32(Mid(gvMain.VisibleColumns(i).Tag, InStr(gvMain.VisibleColumns(i).Tag, "_") + 1)))
        Next

        bsiModel_Spalten.Tag = ""
        For i As Integer = 0 To ColumnList.Count - 1
            ' Visible keys 5, 2 and 9 in display order give "5;2;9", the same list format the
            ' preview setting uses.
            bsiModel_Spalten.Tag += IIf(bsiModel_Spalten.Tag = "", "", ";") & ColumnList(i)
        Next

        '==> Store Formatings
        Dim gridSetting As New C_GridSettings(gvMain)

        ' Formatting rules and column settings are saved before Columns.Clear and restored after
        ' RefreshListView recreates the columns. Changing this order would lose conditional
        ' formats and column settings on every move.
        gridSetting.StoreFormatingRules()
        gridSetting.StoreColumnSettings(True)

        gvMain.Columns.Clear()

        ' The collected IDs are passed along so the refresh can work with the previous selection.
        RefreshListView(strSelected)

        '==> Reformating
        gridSetting.RestoreFormatingRules()
        gridSetting.RestoreColumnSettings(True)
    End Sub

#End Region

#Region "View - Farben bei History + Read-Only Firma"

    '========================================== Farben bei History + Read-Only Firma

    Private Sub gvMain_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell
        ' Negative handles belong to non-data rows such as group rows, which keep their default
        ' colours.
        If e.RowHandle < 0 Then Exit Sub

        '==> Farben bei History
        Dim tnKey As String = tlSelNodeKey()

        Dim blnStornoDate As Boolean = False
        ' Document nodes (the listed keys and any "RECHFA_" key) mark cancelled rows. All other
        ' nodes mark addresses through the column named in ColADRUnzulasig.
        If tnKey = "TRANS_AUF" OrElse
               tnKey = "LIEFERSCHEIN" OrElse
               tnKey = "ANNAHMESCHEIN" OrElse
               tnKey = "ANLIEFERBESTAETIGUNG" OrElse
               tnKey = "BER_MEL" Then
            blnStornoDate = True
        ElseIf tnKey.StartsWith("RECHFA_") Then
            blnStornoDate = True
        End If

        '==> Storno
        If blnStornoDate Then
            ' The DATUM_STORNO column may be absent from the view, so its existence is checked
            ' before the cell is read. Any non-empty value counts as cancelled.
            If gvMain.Columns("DATUM_STORNO") IsNot Nothing Then
                If gvMain.GetRowCellValue(e.RowHandle, "DATUM_STORNO") IsNot Nothing Then
                    If Not gvMain.GetRowCellValue(e.RowHandle, "DATUM_STORNO").ToString = "" Then
                        ' Both highlight colours come from the active skin of gcLV, so they follow
                        ' theme changes.
                        Dim clr As Color = DevExpress.Skins.CommonColors.GetWarningColor(DirectCast(gcLV, DevExpress.XtraEditors.Container.EditorContainer).LookAndFeel.ActiveLookAndFeel)

                        e.Appearance.BackColor = clr
                    End If
                End If
            End If
        Else
            ' An empty ColADRUnzulasig disables the read-only marking. Only the exact text "Ja"
            ' triggers it.
            If ColADRUnzulasig <> "" AndAlso
                   Not gvMain.GetRowCellValue(e.RowHandle, ColADRUnzulasig) Is Nothing Then
                If gvMain.GetRowCellValue(e.RowHandle, ColADRUnzulasig).ToString = "Ja" Then
                    Dim gcl As GridCellInfo = CType(e.Cell, GridCellInfo)
                    gcl.Appearance.BackColor = DevExpress.Skins.CommonSkins.GetSkin(DirectCast(gcLV, DevExpress.XtraEditors.Container.EditorContainer).LookAndFeel.ActiveLookAndFeel).Colors.GetColor("ReadOnly")
                End If
            End If
        End If

    End Sub

#End Region

#Region "Fulltextssuche"

    Private Sub gvMain_CustomRowFilter(sender As Object, e As RowFilterEventArgs) Handles gvMain.CustomRowFilter
        ' A Nothing dtFullText means no full-text search is active. Otherwise rows whose ID is not
        ' found are hidden, and found rows fall through to the normal filter because Handled stays
        ' False. Rows.Find requires dtFullText to have a primary key.
        If dtFullText IsNot Nothing Then
            If IsNothing(dtFullText.Rows.Find(CType(sender, GridView).DataSource(e.ListSourceRow)("ID"))) Then
                e.Visible = False
                e.Handled = True
            End If
        End If
    End Sub

#End Region

#Region "ContextMenu und Befehle"

    Private Sub gvMain_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        Dim headerMenu As GridViewColumnMenu
        Dim ColProperties As Integer
        ' User menus are left unchanged. Column header menus are customised only for standard list
        ' nodes, and data rows receive ribbon actions.
        If e.MenuType <> GridMenuType.User Then
            If e.MenuType = GridMenuType.Column Then
                '==> CustomLV oder FreiObjekt
                If Not ((tlSelNodeKey.StartsWith("CN") AndAlso C_Main_TreeView.tvNode_TypLV(tlSelNodeKey()) = "LV") Or C_Main_TreeView.tvNode_TypLV(tlSelNodeKey()) = "CUSTOM_LV") AndAlso Mid(tlSelNodeKey, 1, 11) <> "FREIOBJEKTE" Then

                    headerMenu = DirectCast(e.Menu, GridViewColumnMenu)
                    For I = 0 To headerMenu.Items.Count - 1
                        Select Case headerMenu.Items(I).Tag
                            Case GridStringId.MenuColumnBestFit
                                headerMenu.Items(I).Visible = False
                            Case GridStringId.MenuColumnColumnCustomization
                                headerMenu.Items(I).Visible = False
                                ' If no Column Customization item exists, ColProperties stays 0
                                ' and the inserted entry copies the caption and image of the first
                                ' item.
                                ColProperties = I
                        End Select
                    Next
                    'Möglichkeit die die Ansicht zu verändern
                    If rpgView.Visible Then
                        ' The replacement opens bbiListViewSpalten at the position of the hidden
                        ' customization item, which the insert pushes down one place.
                        e.Menu.Items.Insert(ColProperties, New DXMenuItem(headerMenu.Items(ColProperties).Caption, AddressOf bbiListViewSpalten.PerformClick, headerMenu.Items(ColProperties).Image))

                        Dim mii As New DXMenuItem(CType(ColString("4707"), String), New EventHandler(AddressOf bbiConditionFormatAdvanced_ItemClick), C_ResIconsSVG.GetImageByName("conditionalformatting"))
                        mii.ImageOptions.SvgImageSize = New Size(16, 16)
                        e.Menu.Items.Add(mii)

                        Dim caption As String = bbiGridFilteringUI.Caption
                        mii = New DXMenuItem(caption, AddressOf bbiGridFilteringUI.PerformClick, C_ResIconsSVG.GetImageByName("editfilter"))
                        mii.ImageOptions.SvgImageSize = New Size(16, 16)
                        e.Menu.Items.Add(mii)
                    End If

                    Dim column As GridColumn = e.HitInfo.Column
                    If column IsNot Nothing Then
                        Dim item As DXMenuItem
                        item = New DXMenuItem(CType(ColString("5417"), String), AddressOf menuGrid_FixColumn_ItemClick, C_ResIconsSVG.GetImageByName("unpinbutton"))
                        ' The column travels in Tag so that menuGrid_FixColumn_ItemClick knows
                        ' which column to pin.
                        item.Tag = column
                        e.Menu.Items.Add(item)
                    End If
                End If

            End If

            '==> Datenzeilen
            If e.HitInfo.InDataRow Then
                AddContextMenuButtons(e, rpgAktionen)
                AddContextMenuButtons(e, rpgSpecialAktionen)

                '==> Zusatzgruppen 06.08.2024
                AddContextMenuButtonsAddon(e)
            End If
        End If
    End Sub
    Private Sub menuGrid_FixColumn_ItemClick(sender As Object, e As EventArgs)
        Dim item As DXMenuItem = TryCast(sender, DXMenuItem)
        If item Is Nothing Then
            Return
        End If
        Dim column As GridColumn = TryCast(item.Tag, GridColumn)
        If column Is Nothing Then
            Return
        End If

        ' Toggles the pin: a left-fixed column is released, and any other state, including
        ' right-fixed, becomes left-fixed.
        If column.Fixed = FixedStyle.Left Then
            column.Fixed = FixedStyle.None
        Else
            column.Fixed = FixedStyle.Left
        End If
    End Sub
    Private Sub bbiConditionFormatAdvanced_ItemClick(sender As Object, e As EventArgs)
        Dim ucMyControl As ucGridFormatExpressionEditor = New ucGridFormatExpressionEditor()
        ' The editor works directly on gvMain, and the dialog is disposed once Run returns.
        ucMyControl.Init(gvMain)
        ucMyControl.Dock = DockStyle.Fill

        Dim frmDialog As New F_ControlDialog
        frmDialog.Run(CType(ColString("4707"), String), ucMyControl)
        frmDialog.Dispose()
    End Sub
    Private Sub bbiGridFilteringUI_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGridFilteringUI.ItemClick
        '==> Speicherung und Restore in F_MAIN_TABS
        Dim uc As New ucGridFilteringContext

        ' When Init returns False, the current filter cannot be shown in the filter UI. If the
        ' user declines, the previous criteria are restored and no dialog opens.
        If (uc.Init(gvMain) = False) Then
            Dim Res As MsgBoxResult

            Res = C_MssgBox.ucMssgBox("Die aktuell verwendeten Filterkriterien sind mit der Aktion [Filter-UI] nicht kompatibel" & "und werden möglicherweise entfernt." & "Möchten Sie fortfahren?$", ucMssgBoxTyp.YesNo, "", "")
            If Res <> MsgBoxResult.Yes Then
                gvMain.ActiveFilterCriteria = uc.getPrevFilterCriteria
                Return
            End If
        End If

        uc.Dock = DockStyle.Fill
        Dim frmDialog As New F_ControlDialog
        ' Closing the dialog passes through the control's ValidateAndClosePopup.
        AddHandler frmDialog.FormClosing, AddressOf uc.tsbBbiGridFilteringUI.ValidateAndClosePopup
        frmDialog.Run(CType(ColString("4800"), String), uc)
        frmDialog.Dispose()
    End Sub


    Private Sub AddContextMenuButtonsAddon(ByRef e As PopupMenuShowingEventArgs)
        ' Only groups on the first ribbon page whose names start with "rpgCustGroup" are added.
        For Each rpg As RibbonPageGroup In CType(Me.Ribbon.Pages(0).Groups, IEnumerable)
            If rpg.Name.StartsWith("rpgCustGroup") Then
                AddContextMenuButtons(e, rpg)
            End If
        Next
    End Sub
    Private Sub AddContextMenuButtons(ByRef e As PopupMenuShowingEventArgs, ByVal ribbonGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup)
        Dim blnCustomGroup As Boolean = ribbonGroup.Name.StartsWith("rpgCustGroup")

        For I As Integer = 0 To ribbonGroup.ItemLinks.Count - 1
            ' The exact type name is compared, so items of types derived from BarButtonItem are
            ' skipped.
            If (CType(ribbonGroup.ItemLinks(I).Item, Object).GetType.FullName = "DevExpress.XtraBars.BarButtonItem") Then
                Dim itm As BarButtonItem = ribbonGroup.ItemLinks(I).Item

                '==> Behandlung von Customizer Buttons
                If blnCustomGroup = True AndAlso itm.Tag IsNot Nothing AndAlso TypeOf itm.Tag Is CustomRibbonBtnSettings Then
                    Dim SCmd As CustomRibbonBtnSettings = itm.Tag
                    If Not SCmd.IsContextMenu Then
                        '--- Button nicht anzeigen
                        Continue For
                    End If
                End If

                ' Only always-visible, enabled buttons are added, so the Enabled copies below are
                ' always True.
                If itm.Visibility = BarItemVisibility.Always AndAlso itm.Enabled Then
                    Dim Svg As SvgImage = itm.ImageOptions.SvgImage

                    ' A drop-down button with a PopupMenu yields one entry per sub item, captioned
                    ' "Button - Sub" and using the parent's icon. A drop-down without a PopupMenu
                    ' adds nothing.
                    If itm.ButtonStyle = BarButtonStyle.DropDown Then
                        If Not itm.DropDownControl Is Nothing AndAlso TypeOf itm.DropDownControl Is PopupMenu Then
                            Dim dxPopupMenu As PopupMenu = CType(itm.DropDownControl, PopupMenu)

                            For v As Integer = 0 To dxPopupMenu.ItemLinks.Count - 1
                                Dim Captionname As String = itm.Caption & " - " & dxPopupMenu.ItemLinks(v).Caption

                                Dim menuItem2 As New DXMenuItem(Captionname, AddressOf dxPopupMenu.ItemLinks(v).Item.PerformClick, Svg)
                                menuItem2.Tag = itm.Name.ToString
                                menuItem2.Enabled = itm.Enabled
                                e.Menu.Items.Add(menuItem2)
                            Next
                        End If
                    Else
                        ' Plain buttons become low-priority entries that run the ribbon button's
                        ' own click.
                        Dim menuItem As New DXMenuItem(itm.Caption, AddressOf itm.PerformClick, Svg, DXMenuItemPriority.Low)
                        menuItem.Tag = itm.Name.ToString
                        menuItem.Enabled = itm.Enabled
                        e.Menu.Items.Add(menuItem)
                    End If
                End If
            End If
        Next
    End Sub

#End Region

#Region "Menu Punkte aus Toolbarmenu"

    Private Sub bbiExitApplication_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Me.Close()
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' Neu Aufruf aus ContextMenu oder über Icon aus Ribbonleiste
        Dim NewID As Integer = 0
        Dim strNewMenuID As String = tlSelNodeKey()

        ' A read-only node shows message FE-G1-25 and creates nothing.
        If C_Rights.IsNodeReadOnly(strNewMenuID) Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        ' Only after tsb_Neu succeeds is the list refreshed, with NewID passed as the selection
        ' string in the same form used after column moves.
        If C_Main_TreeView.tsb_Neu(Me, strNewMenuID, NewID) Then RefreshListView(CType(NewID, String))
    End Sub

#End Region

End Class
