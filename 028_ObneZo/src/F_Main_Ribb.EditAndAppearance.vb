' Ribbon handlers for the main form that edit, delete and export the records listed in the grid
' for the selected navigation node, plus re-login, skin handling and rebuilding of the navigation
' bar. Most actions read the node key from tlSelNodeKey and the focused or selected grid rows,
' pass them to C_Main_TreeView, and refresh the list only when that call returns True.
' RefreshMainForm remembers or derives a group and node, reruns the login-dependent setup,
' reselects the node through SelrecursiveNode, and then calls nbc_GroupExpanded and
' InitFormAppearance. The nbc_tl field tracks the active group's tree list, bolLoad is raised
' while nodes are selected in code, and skinProcessing guards ChangedController against re-entry.
Imports LanviVo
Imports RTools_NG
Imports CalbeTra
Imports DorlaVex
Imports DevExpress.Data
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports LanreTo
Imports JaldeRio
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.Utils.Frames
Imports DevExpress.Utils.Design
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraReports.UserDesigner
Imports System.Drawing.Design
Imports System.Runtime.InteropServices
Imports RTools_NG.MessageManager
Imports ObneZo.C_MessageNG
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTreeList
Imports CalneRio
Imports MidetorNGrep
Imports LanviVo.C_Rights
Imports DevExpress.Utils.Drawing.Animation
Imports DevExpress.Utils.Drawing
Imports System.Text.Json
Imports System.Text.RegularExpressions
Imports DevExpress.XtraScheduler
Imports MidetorAI

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''Hilfsvariablen zur Behebung der Preselektion im Tiefenbaumindikator

    Public Sub Kopie(SelID As String)
        ' Edits the record SelID under the current node and, only when the edit reports success,
        ' reloads the list with SelID passed to RefreshListView.
        If C_Main_TreeView.tsb_Bearbeiten(Me, tlSelNodeKey, SelID, False, True) Then
            RefreshListView(SelID)
        End If
    End Sub

    Private Sub bbiBearbeiten_Click(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Dim tvSelectedNode As String = tlSelNodeKey()
        Dim rowID As Integer = 0
        ' With the grid hidden there is no row to edit, so the node itself is opened the same way
        ' as a tree double-click.
        If Not gcLV.Visible Then
            C_Main_TreeView.tvNode_DoubleClick(Me, tvSelectedNode, LanviVo.C_Rights.IsNodeReadOnly(tvSelectedNode))
        Else
            ' ZEITERFASSUNG is the one node that may proceed without a focused row; rowID then
            ' stays 0.
            If gvMain.FocusedRowHandle >= 0 Or tvSelectedNode = "ZEITERFASSUNG" Then
                Select Case tvSelectedNode
                    ' Import nodes do not open an editor; the click is redirected to the read-in
                    ' button.
                    Case "IMPORTCIM", "IMPORTVERTRAG", "IMPORTWFP", "IMPORTFHP", "IMPORTNGDATEI", "IMPELDAT", "STEHIMPAPR"
                        bbiEinlesen.PerformClick()
                    Case Else
                        If gvMain.FocusedRowHandle >= 0 Then
                            ' The ID cell value is implicitly converted to Integer, so a
                            ' non-numeric or empty ID cell would throw here.
                            rowID = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID")
                        End If
                        If C_Main_TreeView.tsb_Bearbeiten(Me, tvSelectedNode, rowID, LanviVo.C_Rights.IsNodeReadOnly(tvSelectedNode)) Then
                            RefreshListView(rowID)
                            ' After rights were edited, group visibility, form appearance and the
                            ' four background import jobs are re-evaluated so that they reflect
                            ' the new rights.
                            If tvSelectedNode = "PERSRECHTE" Then
                                nbcSetGroupsVisibility()
                                'User- oder Gruppen-Rechte auslesen aktualisieren
                                InitFormAppearance()
                                cl_ImportAutomat.ImpJALVEVIA_Background.Start_Import()
                                cl_ImportAutomat.ImpNG_Mobile_Background.Start_Import()
                                cl_ImportAutomat.ImpSteh_Background.Start_Import()
                                cl_ImportAutomat.ExpStehStammdaten_Background.Start_Import()
                            End If
                        End If
                End Select
            Else
                ' Reached when no data row is focused and the node is not ZEITERFASSUNG.
                C_MssgBox.Meldung("FE-GL-01")
            End If
        End If
    End Sub

    Private Sub bbiHabOld_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHabOld.ItemClick
        If gvMain.FocusedRowHandle >= 0 Then
            Dim rowID As Integer = 0
            If gvMain.FocusedRowHandle >= 0 Then
                rowID = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID")
            End If
            ' Opens the HAB_FORM editor for the focused row, while the read-only check uses the
            ' "HAB" node key.
            If C_Main_TreeView.tsb_Bearbeiten(Me, "HAB_FORM", rowID, LanviVo.C_Rights.IsNodeReadOnly("HAB")) Then
                RefreshListView(rowID)
            End If
        Else
            C_MssgBox.Meldung("FE-GL-01")
        End If
    End Sub

    Private Sub bbiLoschen_Click(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim tvSelectedNode As String
        Dim rowIDListe As String
        Dim i As Integer
        tvSelectedNode = tlSelNodeKey()
        rowIDListe = ""

        ' IDs are collected only from the visible grid; if the grid is hidden, rowIDListe stays
        ' empty and the empty-selection message below is shown.
        If gcLV.Visible Then
            If C_Rights.IsNodeReadOnly(tvSelectedNode) Then
                C_MssgBox.Meldung("FE-G1-25") 'Rechte reichen nicht
                Exit Sub
            End If
            ' Builds a comma-separated ID list from the selected rows and skips negative handles,
            ' which are not data rows; selected rows with IDs 12 and 7 give "12,7".
            For i = 0 To gvMain.SelectedRowsCount - 1
                If gvMain.GetSelectedRows()(i) >= 0 Then
                    rowIDListe = rowIDListe & IIf(rowIDListe = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID")
                End If
            Next
        End If

        If rowIDListe = "" Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If
        ' On a successful delete, import nodes reload completely through the refresh button; other
        ' nodes pass the ID list to RefreshListView.
        If C_Main_TreeView.tsb_Loschen(Me, tlSelNodeKey(), rowIDListe) Then
            Select Case tvSelectedNode
                Case "IMPORTFHP", "IMPORTNGDATEI", "IMPELDAT", "IMPORTWFP",
                     "STEHIMPAPR",
                     "IMPORTVERTRAG", "IMPORTCIM"
                    bbiAktualisieren.PerformClick()
                Case Else
                    RefreshListView(rowIDListe)
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Shared by the ACL button and both user status items: each of them runs a new login and then
    ''' rebuilds the form for the logged-in user.
    ''' </summary>
    Private Sub bbiACL_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiACL.ItemClick, bsiBenutzer.ItemClick, bsiVertreter.ItemClick
        Dim X As Boolean

        ' Re-login is refused in a secondary main window.
        If bolSlaveForm Then
            C_MssgBox.ucMssgBox("Es darf nur ein Hauptfenster geöffnet sein")
            Exit Sub
        End If
        ' Aborts without a login while MailIsSending returns True.
        If C_LogistikJALVEVIA_Comm.MailIsSending(Me) Then
            Exit Sub
        End If

        Dim frmLogin As New F_Login
        X = frmLogin.Run(False)
        frmLogin.Dispose()
        If X Then
            ' Clearing lastSelectedNode before RefreshMainForm(False) means the node that is kept
            ' after the rebuild is not treated as the previous selection.
            lastSelectedNode = ""
            RefreshMainForm(False)
            'Zugangsberechtigung abrufen

            cl_ImportAutomat.ImpJALVEVIA_Background.Start_Import()
            cl_ImportAutomat.ImpNG_Mobile_Background.Start_Import()
            cl_ImportAutomat.ImpSteh_Background.Start_Import()
            cl_ImportAutomat.ExpStehStammdaten_Background.Start_Import()
            ' When the messenger module is enabled, the NG or classic message manager is
            ' reinitialized one second later in a task continuation, chosen by IsNG.
            If C_AppSettings.GetAppSettings(Of Boolean)("MODULE_MESSANGER") Then
                If IsNG Then
                    Task.Delay(1000).ContinueWith(Sub(t) MessageManagerNG.ReInitialize(Me))
                Else
                    Task.Delay(1000).ContinueWith(Sub(t) MessageManager.ReInitialize(Me))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Export click
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXML.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToImage.ItemClick, bbiExportToText.ItemClick, bbiExportToCSV.ItemClick

        ' Cockpit nodes export the grid inside the hosted ucCockpitGrid; if the first hosted
        ' control is not one, nothing is exported. All other nodes export the main list grid.
        ' e.Item is the clicked export item and is passed through to c_grid.Export.
        If tlSelNodeKey().StartsWith("COCKPIT") Then
            If xtpUserControl.Controls.Count > 0 AndAlso TypeOf xtpUserControl.Controls(0) Is ucCockpitGrid Then
                Dim cg As ucCockpitGrid = CType(xtpUserControl.Controls(0), ucCockpitGrid)
                c_grid.Export(cg.gcData, cg.gvData, e.Item)
                cg = Nothing
            End If

        Else
            c_grid.Export(gcLV, gvMain, e.Item)
        End If
    End Sub
    ''' <summary>
    ''' Datenmodel wird auf Grundeinstellungen zurückgesetzt
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bbiResetDXconfig_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiResetDXconfig.ItemClick
        'Model zurücksetzen
        If C_MssgBox.Meldung("SI-GL-03", ucMssgBoxTyp.YesNo) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' ResetModel runs only after the user answers Yes.
        ResetModel()
        C_MssgBox.Meldung("IN-GL-01", ucMssgBoxTyp.Information)
    End Sub
#Region "Form Appearance"
    ''' <summary>
    ''' Returns gvMain to a default layout: it drops grouping, filters, sorting, selection and
    ''' summaries, shows and best-fits every column, and takes captions again from the matching
    ''' cbMain column.
    ''' </summary>
    Private Sub ResetModel()
        gvMain.ClearGrouping()
        gvMain.ClearColumnsFilter()
        gvMain.ClearSorting()
        gvMain.ClearSelection()
        gvMain.ClearColumnErrors()
        gvMain.ClearDocument()
        gvMain.GroupSummary.Clear()
        For i As Integer = 0 To gvMain.Columns.Count - 1
            gvMain.Columns(i).Summary.Clear()
            gvMain.Columns(i).Visible = True
            gvMain.Columns(i).BestFit()
            ' The column Tag is read as text whose part after the first "_" is the column ID:
            ' "COL_15" gives position 4, so Mid starts at 5 and yields 15. A Tag without "_" gives
            ' position 0, so the whole Tag is converted, and a non-numeric value throws.
            Dim IDinTag As Integer = Mid(CStr(gvMain.Columns(i).Tag), InStr(CStr(gvMain.Columns(i).Tag), "_") + 1)
            For ii = 0 To cbMain.Columns.Count - 1
                If IDinTag = cbMain.Columns(ii).ColumnID Then
                    gvMain.Columns(i).Caption = cbMain.Columns(ii).Caption
                    Exit For
                End If
            Next
        Next
        ' Every column was made visible above, so the first column is hidden again afterwards.
        If gvMain.Columns.Count > 0 Then
            gvMain.Columns(0).Visible = False
        End If
        ' Auto width stays off so that the BestFit widths are not overridden.
        gvMain.OptionsView.ColumnAutoWidth = False

    End Sub

    Private Sub InitSkins()
        ' Fills the appearance menu and the skin gallery with the available skins; the menu's
        ' second link then starts a new group.
        SkinHelper.InitSkinPopupMenu(Me.pmAppearance)
        SkinHelper.InitSkinGalleryDropDown(gddSkins)
        pmAppearance.ItemLinks(1).BeginGroup = True
    End Sub

    Private Sub ips_Init()
        For i = 0 To rcMain.Manager.Items.Count - 1
            If rcMain.Manager.Items(i).Description = rcMain.Manager.GetController().PaintStyleName Then
            End If
        Next
    End Sub
    Private Sub UserLookAndFeel_StyleChanged(ByVal sender As Object, ByVal e As EventArgs)
        SetMenuBackColor()
    End Sub
    Public Sub SetMenuBackColor()
        ' Dark skins get a semi-transparent orange submenu background (alpha 150), while all other
        ' skins get white at alpha 50.
        If FrameHelper.IsDarkSkin(UserLookAndFeel.Default) Then
            rcMain.Manager.GetController().AppearancesBar.SubMenu.Menu.BackColor = Color.FromArgb(150, Color.Orange)
        Else
            rcMain.Manager.GetController().AppearancesBar.SubMenu.Menu.BackColor = Color.FromArgb(50, Color.White)
        End If
    End Sub
#End Region
    Private Sub ChangedController(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' skinProcessing is set only around ForceDefaultLookAndFeelChanged below, so a call that
        ' arrives during that step returns at once.
        If skinProcessing Then
            Return
        End If
        Dim paintStyleName As String = rcMain.Manager.GetController().PaintStyleName
        ' Form skins are enabled when the paint style name is contained in the text "DefaultSkin",
        ' for example "DefaultSkin" itself; otherwise they are disabled.
        If "DefaultSkin".IndexOf(paintStyleName, StringComparison.CurrentCulture) >= 0 Then
            SkinManager.EnableFormSkins()
        Else
            SkinManager.DisableFormSkins()
        End If
        ' Saves the skin for a logged-in user. WXI with forced compact mode is stored as
        ' "WXI_Compact", an empty palette is stored as NULL, and single quotes are doubled so that
        ' they stay inside the SQL literals.
        If C_SharedData.ID_User <> 0 Then
            Dim SkinName As String = UserLookAndFeel.Default.ActiveSkinName
            If SkinName = "WXI" AndAlso UserLookAndFeel.Default.CompactUIModeForced Then SkinName = "WXI_Compact"
            C_Data.ExecuteSQL($"UPDATE USERS SET SKIN_NAME = '{Replace(SkinName, "'", "''")}' , SKIN_PALETTE={If(UserLookAndFeel.Default.ActiveSvgPaletteName = "", "NULL", "'" & Replace(UserLookAndFeel.Default.ActiveSvgPaletteName, "'", "''") & "'")} WHERE ID = {C_SharedData.ID_User}")
        End If
        skinProcessing = True
        LookAndFeelHelper.ForceDefaultLookAndFeelChanged()
        skinProcessing = False
    End Sub

    Private Sub rpgAppearance_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgAppearance.CaptionButtonClick
        ' Opens the appearance menu at the current mouse position when the group's caption button
        ' is clicked.
        pmAppearance.ShowPopup(MousePosition)
    End Sub

    Private Sub pmAppearance_Popup(sender As Object, e As EventArgs) Handles pmAppearance.Popup
        ' Syncs the check mark with the global form-skin setting each time the menu opens.
        bciFormSkin.Checked = SkinManager.AllowFormSkins
    End Sub

    Private Sub bciFormSkin_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciFormSkin.ItemClick
        ' AllowFormGlass takes the form-skin state from before the toggle below.
        AllowFormGlass = If(SkinManager.AllowFormSkins, DefaultBoolean.True, DefaultBoolean.False)
        If SkinManager.AllowFormSkins Then
            SkinManager.DisableFormSkins()
        Else
            SkinManager.EnableFormSkins()
        End If
    End Sub

    Private Sub sccMain_SplitterMoved(sender As Object, e As EventArgs) Handles sccMain.SplitterMoved
        ' Places the label at a fixed offset of 20 by 40 each time the splitter moves.
        llTreeviewDoubleClick.Top = 40
        llTreeviewDoubleClick.Left = 20

    End Sub

    Private Sub llTreeviewDoubleClick_DoubleClick(sender As Object, e As EventArgs) Handles llTreeviewDoubleClick.DoubleClick, llTreeviewDoubleClick.Click
        ' Both single and double clicks on the label act like a double-click on the selected node.
        Double_Click(tlSelNodeKey())
    End Sub
    Private Sub Double_Click(tvSelectedNode As String)
        ' After the node's action succeeds, PLANUNGSPERREN and ZUGRIFFSRECHTE rebuild the main
        ' form, since they can change which groups and nodes are available.
        If C_Main_TreeView.tvNode_DoubleClick(Me, tvSelectedNode, LanviVo.C_Rights.IsNodeReadOnly(tvSelectedNode)) Then
            Select Case tvSelectedNode
                Case "PLANUNGSPERREN", "ZUGRIFFSRECHTE"
                    RefreshMainForm(False)
            End Select

        End If
        ' For GLOB_EINSTEL the licence caption is rebuilt whatever the double-click returned.
        If tvSelectedNode = "GLOB_EINSTEL" Then
            Dim LizenzBereich As String = ""
            Dim Modus As String = ""
            Dim intTage As String = ""
            Dim strUserinfo As String = ""
            Dim Lizenz As String = ""
            Dim lizenz1 As New C_Licence
            lizenz1.Lizenz(Lizenz, LizenzBereich, Modus, intTage, strUserinfo)
            ' Joins the non-empty licence parts with single spaces; LizenzBereich "A", an empty
            ' Modus and intTage "30" give "A 30".
            bsiLizenz.Caption = LizenzBereich & IIf(Modus = "", "", " " & Modus) & IIf(intTage = "", "", " " & intTage) & IIf(strUserinfo = "", "", " " & strUserinfo)

        End If
    End Sub
    Public Sub ArbeitsPlatz(Caption As String, Kod As String)
        ' Stores the workstation caption and code first, because the main form and ribbon are
        ' rebuilt right after.
        ArbeitsPlatz_Caption = Caption
        ArbeitsPlatz_Kod = Kod
        RefreshMainForm(False)
        Me.rcMain.Refresh()
    End Sub

    ''' <summary>
    ''' bolFirst selects the start path, where group and node come from the user's INIT_MODULE.
    ''' Otherwise the first expanded group and its selected node are kept across the rebuild.
    ''' </summary>
    Private Sub RefreshMainForm(bolFirst As Boolean)
        Dim SelectedGroup As Integer = 0
        Dim tvSelectedNode As String = ""
        If Not bolFirst Then
            ' If no group is expanded, SelectedGroup keeps its default of 0.
            For x = 0 To nbc.Groups.Count - 1
                If nbc.Groups(x).Expanded Then
                    SelectedGroup = x
                    Exit For
                End If
            Next
            If Not SelectedGroup = -1 Then
                Dim tl As DevExpress.XtraTreeList.TreeList
                If Not nbc.Groups(SelectedGroup).ControlContainer Is Nothing Then
                    ' This assumes the group's first hosted control is a TreeList; the cast throws
                    ' otherwise.
                    tl = CType(nbc.Groups(SelectedGroup).ControlContainer.Controls(0), DevExpress.XtraTreeList.TreeList)
                    If tl.Selection.Count > 0 Then
                        tvSelectedNode = tl.Selection(0).Tag
                    End If
                End If
            End If
        End If
        ' These setup steps run only after the current selection has been read.
        afterLogin()
        nbcSetNodeVariable()
        nbcSetGroupsVisibility()

        If bolFirst Then
            Dim startModul As String = ""
            ' INIT_MODULE holds "group" or "group|node", where group is matched against group Tags
            ' and node against tree node Tags.
            Dim dt As DataTable = C_Data.Table("SELECT INIT_MODULE FROM USERS WHERE ID = " & C_SharedData.ID_User)
            If dt.Rows.Count > 0 Then
                startModul = dt.Rows(0)(0).ToString
            End If
            dt = Nothing

            If startModul <> "" Then
                Dim modArr() As String = Split(startModul, "|")
                If modArr.Length >= 1 Then
                    Dim group As String = modArr(0)
                    SelectedGroup = -1
                    For i As Integer = 0 To nbc.Groups.Count - 1

                        If nbc.Groups(i).Tag = group Then
                            nbc.ActiveGroup = nbc.Groups(i)
                            SelectedGroup = i
                            ' The group at index 0 is activated without scanning its tree, and
                            ' nbc_tl is not updated for it.
                            If i = 0 Then
                                Exit For
                            End If
                            treeviewRecursive(CType(nbc.Groups(i).ControlContainer.Controls(0), DevExpress.XtraTreeList.TreeList).Nodes)
                            nbc_tl = nbc.Groups(i).ControlContainer.Controls(0)
                            Exit For
                        End If
                    Next
                    ' An unknown group falls back to group 0 with no node selected.
                    If SelectedGroup = -1 Then
                        SelectedGroup = 0
                    Else
                        ' A stored node is searched under each root and taken only if found and
                        ' visible, which skips start modules that are no longer shown.
                        If modArr.Length = 2 Then
                            For x As Integer = 0 To nbc_tl.Nodes.Count - 1
                                ' Check, if the initmodule is visible (for older initmodules)
                                Dim n As DevExpress.XtraTreeList.Nodes.TreeListNode
                                n = FindTlNodeByTag(nbc_tl.Nodes(x), modArr(1))
                                If Not n Is Nothing Then
                                    If n.Visible AndAlso n.Tag = modArr(1) Then
                                        tvSelectedNode = modArr(1)
                                        Exit For
                                    End If
                                End If
                            Next
                        Else
                            ' Without a stored node, the first visible root node is used.
                            For x As Integer = 0 To nbc_tl.Nodes.Count - 1
                                ' Select first selectable node if no initmodule selected
                                If nbc_tl.Nodes(x).Visible Then
                                    tvSelectedNode = nbc_tl.Nodes(x).Tag
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        End If

        ' Activates the chosen group and selects the node by tag at any depth.
        If SelectedGroup <> -1 Then
            nbc.ActiveGroup = nbc.Groups(SelectedGroup)
            If tvSelectedNode <> "" Then
                Dim tl As DevExpress.XtraTreeList.TreeList
                tl = nbc.ActiveGroup.ControlContainer.Controls(0)
                SelrecursiveNode(tvSelectedNode, tl.Nodes)
            End If
        End If
        ' The expand handler is called directly so that nbc_tl, the focused node and keyboard
        ' focus match the group that was just activated.
        nbc_GroupExpanded(nbc, Nothing)
        InitFormAppearance()
    End Sub

    ''' <summary>
    ''' Walks the whole tree depth-first and selects every visible node whose Tag matches. The
    ''' children of hidden nodes are still searched.
    ''' </summary>
    Private Sub SelrecursiveNode(NodeTag As String, ByRef nodes As TreeListNodes)
        For i As Integer = 0 To nodes.Count - 1
            If nodes.Item(i).Visible Then
                If nodes.Item(i).Tag = NodeTag Then
                    ' bolLoad is raised only while Selected is set and then restored to its
                    ' earlier value, so nested calls keep the outer state.
                    Dim bO As Boolean = bolLoad
                    bolLoad = True
                    nodes.Item(i).Selected = True
                    bolLoad = bO
                End If
            End If
            If nodes.Item(i).Nodes.Count > 0 Then
                SelrecursiveNode(NodeTag, nodes.Item(i).Nodes)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Points nbc_tl at the active group's tree and treats that tree's selected node as newly
    ''' focused.
    ''' </summary>
    Private Sub nbc_GroupExpanded(sender As Object, e As NavBarGroupEventArgs) Handles nbc.GroupExpanded
        If Not CType(sender, NavBarControl).ActiveGroup.ControlContainer Is Nothing Then
            nbc_tl = CType(CType(sender, NavBarControl).ActiveGroup.ControlContainer.Controls(0), DevExpress.XtraTreeList.TreeList)
            If nbc_tl.Nodes.Count > 0 Then
                ' Starts from the first root node; tl_SelectedNode replaces it with the last
                ' selected node found in depth-first order, if there is one.
                Dim selNode As DevExpress.XtraTreeList.Nodes.TreeListNode = nbc_tl.Nodes(0)
                tl_SelectedNode(nbc_tl.Nodes, selNode)
                If Not selNode Is Nothing Then
                    tl_AfterFocusNode(Nothing, New NodeEventArgs(selNode))
                End If
                nbc_tl.Focus()
            End If
        Else
            ' Groups without a control container get an empty TreeList, so nbc_tl is not Nothing
            ' afterwards.
            nbc_tl = New DevExpress.XtraTreeList.TreeList
        End If


    End Sub
    ''' <summary>
    ''' seltln is overwritten at each selected node, so the last one visited wins; if none is
    ''' selected, it keeps the value passed in.
    ''' </summary>
    Private Shared Sub tl_SelectedNode(ByRef tln As TreeListNodes, ByRef seltln As TreeListNode)

        Dim Node As TreeListNode

        For Each Node In tln
            If Node.Selected Then
                seltln = Node
            End If
            If Node.HasChildren = True Then
                tl_SelectedNode(Node.Nodes, seltln)
            End If
        Next Node

    End Sub

    Private Sub nbc_LinkPressed(sender As Object, e As NavBarLinkEventArgs) Handles nbc.LinkPressed
        Dim ParentNode As TreeListNode = Nothing
        Dim ChildNode As TreeListNode = Nothing
        ' Each press appends a new root node (the parent is Nothing) to the current tree, with the
        ' link caption as text and the item name as Tag, and then handles it as focused.
        ChildNode = nbc_tl.AppendNode(New Object() {e.Link.Caption}, ParentNode)
        ChildNode.Tag = e.Link.ItemName
        tl_AfterFocusNode(Nothing, New NodeEventArgs(ChildNode))

    End Sub

    Private Sub bbiSelektionKI_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSelektionKI.ItemClick
        Dim Titel = ""
        Dim ID As Integer = 0
        ' The current node key is passed as both the first and second argument. Titel and ID are
        ' read after Run returns True.
        If F_AI_Selektion.Run(Me, tlSelNodeKey(), tlSelNodeKey(), Titel, ID) Then
            ' A positive ID selects an existing model by ID. Otherwise "-1" is looked up and the
            ' models are reloaded with Titel.
            Dim id_R As String = If(ID > 0, ID.ToString, "-1")
            InitModelle_Selektion("SEL_" & tlSelNodeKey(), If(ID > 0, "", Titel))
            ' Finds the selection menu link whose item Name equals id_R and applies it as though
            ' the user had picked it.
            For i = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                If bsiModel_Selektion.ItemLinks(i).Item.Name.ToString = id_R Then
                    Selection_Changed(bsiModel_Selektion.ItemLinks(i), Nothing)
                    Exit For
                End If
            Next
        End If
    End Sub

End Class
