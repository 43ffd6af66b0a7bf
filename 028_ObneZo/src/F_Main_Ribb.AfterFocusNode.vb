' Reacts to a focus change in the navigation tree of the main ribbon form. It derives a licence
' name from the focused node's key and checks that licence and, for import nodes, file access. It
' then shows, hides, enables or disables the ribbon groups and buttons for that node, and loads
' the node's content: a list grid with its column, selection and combined models, a cockpit user
' control, or a double-click hint. While that content loads, the shared flag bolLoad is True, so
' focus events raised by the loading return at once. The ribbon layout is saved under the previous
' node key and loaded for the new one, and the refresh manager is stopped at the start and
' restarted at the end. Depending on user flags and option settings, it may also start an
' automatic import or an import/export sync.
Imports WfpNGgen
Imports MelriTo

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports IxreTro

Imports RalraRix.C_ControlFrm
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ObneZo.F_Wfp2000_win

Imports ObneZo.F_Main_Ribb.C_Main_RibbonCall

Imports System.Globalization
Imports WfpCommGl.C_Shared
Imports ObneZo.F_Main_Ribb.C_Main_TreeView
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraLayout.Utils
Imports LanviVo
Imports LanreTo
Imports CyvaTra
Imports DorlaVex
Imports CalneRio
Imports CalbeTra

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Runs every time another node of nbc_tl gets the focus; almost every ribbon element's state
    ''' is recomputed here from scratch for the new node.
    ''' </summary>
    Private Sub tl_AfterFocusNode(sender As Object, e As DevExpress.XtraTreeList.NodeEventArgs) Handles nbc_tl.AfterFocusNode
        ' bolLoad is True between the two assignments further down, so focus events fired while
        ' the node's models, grid or user controls are being built return here without redoing the
        ' work.
        If bolLoad Then Return

        ' Every later use of e.Node depends on this guard.
        If e Is Nothing Then Exit Sub

        ' Drops any full-text table held from the previous node before the new node is set up.
        dtFullText = Nothing

        Dim z As Integer
        Dim c_License As Boolean = True
        Dim LizenzName As String = ""

        ' Knoten is the key returned by tlSelNodeKey; the licence mapping, the print buttons and
        ' the content loading test this string, while the ribbon group logic tests e.Node.Tag.
        Dim Knoten As String = tlSelNodeKey()
        Dim spezialAktionenEnabled As Boolean
        Dim enableSpezAktionenEx As Boolean

        ' Exact keys are matched first, and only when none matches does Case Else try prefixes, in
        ' order. For example, "HAB" takes the exact case, while "HAB_KOMBI_1" reaches the prefix
        ' branch and also gets HAB. If nothing matches, LizenzName stays "" and is passed on as it
        ' is.
        If e IsNot Nothing Then
            'Prüfen, ob aktivierte Lizenz für Knoten vorhanden 
            Select Case Knoten
                Case "BER_MEL" : LizenzName = "LOGISTIK"
                Case "BER_MEL_VORLAGE" : LizenzName = "LOGISTIK"
                Case "TRANS_AUF" : LizenzName = "LOGISTIK"
                Case "TRANS_AUF_VORLAGE" : LizenzName = "LOGISTIK"
                Case "LIEFERSCHEIN" : LizenzName = "LOGISTIK"
                Case "LIEFERSCHEIN_VORLAGE" : LizenzName = "LOGISTIK"
                Case "ANLIEFERBESTAETIGUNG" : LizenzName = "LOGISTIK"
                Case "ANLIEFERBESTAETIGUNG_VORLAGE" : LizenzName = "LOGISTIK"
                Case "ANNAHMESCHEIN" : LizenzName = "LOGISTIK"
                Case "ANNAHMESCHEIN_VORLAGE" : LizenzName = "LOGISTIK"
                Case "CIM" : LizenzName = "LOGISTIK"
                Case "IMPORTCIM" : LizenzName = "LOGISTIK"
                Case "WALDPFLEGEVERTRAGE" : LizenzName = "WPF"
                Case "ZEITERFASSUNG" : LizenzName = "LOHN"
                Case "BELEGE" : LizenzName = "BELEG"
                Case "IMPELDAT", "IMPORTFHP" : LizenzName = "IMP_XML"
                Case "HAB", "HIZ", "BM"
                    LizenzName = "HAB"
                Case "KLR", "KIZ"
                    LizenzName = "KLR"

                Case "SIZ" : LizenzName = "STEH"

                Case "BEV_ABFRAGEN" : LizenzName = "BEV_SERVICE"
                Case "FBW_BETRIEB" : LizenzName = "PLAN_BETRIEB"
                Case "LEIST_FOERDER", "IZ_FOERDER" : LizenzName = "FOERDERUNG"
                Case "AUFTRAGE" : LizenzName = "AUFTRAGS"
                Case Else

                    ' Prefix order matters: a key such as "STEHIMPAPR" is not in the exact list
                    ' and starts with STEH, so it takes the STEH licence here.
                    If Knoten.StartsWith("STEH") Then
                        LizenzName = "STEH"
                    ElseIf Knoten.StartsWith("LAGER_") Or Knoten.StartsWith("HOLZLAGER_") Then
                        LizenzName = "LAGER"
                    ElseIf Knoten.StartsWith("OBRINO_") Then
                        LizenzName = "PLAN_MASSNAHME"
                    ElseIf Knoten.StartsWith("FREIOBJEKTE") Then
                        LizenzName = "FREIOBJEKTE"
                    ElseIf Knoten.StartsWith("HAB_KOMBI_") Then
                        LizenzName = "HAB"

                    ElseIf Knoten.StartsWith("VERSAND_MAIL_") Or
                        Knoten.StartsWith("VERSAND_DRUCK_") Or
                        Knoten.StartsWith("VERSAND_INTERN_") Then
                        LizenzName = "MAILVERSAND"
                    ElseIf Knoten.StartsWith("HOLZVERTRAGE_") Then
                        ' The node's address category picks the licence: HOLZVERTRAGE when
                        ' IsAusgangRech is set, otherwise HOLZVERTRAGE_ABR. An empty category
                        ' leaves LizenzName empty.
                        Dim n As KategoryAddress = New C_Main_TreeView().tvNode_AdrKategoryType(Knoten)
                        If Not n.IsEmpty Then
                            If n.IsAusgangRech Then
                                LizenzName = "HOLZVERTRAGE"
                            Else
                                LizenzName = "HOLZVERTRAGE_ABR"
                            End If

                        End If
                    ElseIf Knoten.StartsWith("RECHFA_") Then
                        Dim n As KategoryAddress = New C_Main_TreeView().tvNode_AdrKategoryType(Knoten)
                        If Not n.IsEmpty Then
                            If n.IsAusgangRech Then
                                LizenzName = "RECHFA"
                            Else
                                LizenzName = "RECHFA_ABR"
                            End If

                        End If
                    ElseIf Knoten.StartsWith("ANGEBOTFA_") Then
                        ' Unlike the two branches above, only the IsAusgangRech case sets a
                        ' licence here (RECHFA); any other category leaves LizenzName empty.
                        Dim n As KategoryAddress = New C_Main_TreeView().tvNode_AdrKategoryType(Knoten)
                        If Not n.IsEmpty Then
                            If n.IsAusgangRech Then LizenzName = "RECHFA"
                        End If
                    ElseIf Knoten.StartsWith("CN") Then 'Custommenu -> GROUP_TAG/LIZENZNAME ermitteln
                        ' A custom menu node takes its GROUP_TAG as licence name, but only when
                        ' the joined group row has LIZENZ_ANZAHL set; with no such row the name
                        ' stays empty. Quotes in the key are doubled to keep the SQL literal
                        ' intact.
                        Dim dt As DataTable = C_Data.Table("SELECT CUSTOM_MENU.ID , CUSTOM_MENU.GROUP_TAG FROM CUSTOM_MENU " &
                        " INNER JOIN CUSTOM_MENU GR on GR.GROUP_TAG = CUSTOM_MENU.GROUP_TAG " &
                        " WHERE CUSTOM_MENU.NODE_TAG ='" & Replace(Knoten, "'", "''") & "' AND GR.LIZENZ_ANZAHL IS NOT NULL")

                        If dt.Rows.Count > 0 Then LizenzName = dt.Rows(0)("GROUP_TAG").ToString
                        dt = Nothing
                    End If

            End Select
        End If

        ' Periodic refreshing is paused while the node switches; it is restarted as the last step
        ' of this handler.
        cl_refreshManager?.Stop()

        Dim enableAccessAction As Boolean

        ' The ribbon layout of the node being left is saved under its own key before
        ' lastSelectedNode is overwritten; the layout of the new node is loaded near the end,
        ' after the content is built.
        If lastSelectedNode <> "" Then
            C_Position.SaveRibbonSetting("RIBBON_MAIN_" & lastSelectedNode, rcMain)
        End If

        lastSelectedNode = Knoten

        'Prüfen, ob aktivierte Lizenz für Knoten vorhanden 
        c_License = C_Lock.LockOn_Lizenz(LizenzName)

        LastLizenz = LizenzName 'für Aufruf Lizenzliste

        ' Import nodes accept files dropped on the grid, and their access depends on
        ' testFiles(False); every other node counts as accessible.
        Select Case Knoten
            Case "IMPELDAT", "IMPORTFHP", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTVERTRAG", "STEHIMPAPR", "IMPORTCIM"
                enableAccessAction = testFiles(False)
                gcLV.AllowDrop = True
            Case Else
                enableAccessAction = True
                gcLV.AllowDrop = False
        End Select

        rpgView.Enabled = True

        rpgKombiModel.Enabled = True

        ' The Aktionen group needs both the licence and access. If both are given, the tag's
        ' prefix, or else an exact tag from the list below, decides whether it shows.
        If e Is Nothing Or Not c_License Or Not enableAccessAction Then
            rpgAktionen.Visible = False 'Wenn keine Lizenz oder Zugriffsrechte im Pfad, kein Aktionen-Menü
        Else
            ' Left(tag, n) compares the first n characters; e.g. "ADR_KUNDE" gives "ADR_" for n =
            ' 4.
            If Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 4) = "ADR_" Then
                rpgAktionen.Visible = True
            ElseIf Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 6) = "RECHFA" Then
                rpgAktionen.Visible = True

            ElseIf Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 9) = "ANGEBOTFA" Then
                rpgAktionen.Visible = True
            ElseIf Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 12) = "HOLZVERTRAGE" Then
                rpgAktionen.Visible = True

            ElseIf Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 10) = "HAB_KOMBI_" Then
                ' HAB_KOMBI_ nodes keep actions but lock the view and combined-model groups, which
                ' were enabled just above for every node.
                rpgAktionen.Visible = True
                rpgView.Enabled = False
                rpgKombiModel.Enabled = False

            ElseIf Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 12) = "FREIOBJEKTE_" Then
                rpgAktionen.Visible = True
            ElseIf Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 13) = "VERSAND_MAIL_" Or
                Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 14) = "VERSAND_DRUCK_" Or
                Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 15) = "VERSAND_INTERN_" Then
                rpgAktionen.Visible = True
            ElseIf Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 12) = "LAGER_GRUPPE" Then
                rpgAktionen.Visible = True
            ElseIf Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 16) = "HOLZLAGER_GRUPPE" Then
                rpgAktionen.Visible = True
            Else
                Select Case e.Node.Tag
                    Case "WARENKATALOG", "MASCHINENBUCH", "OBJEKTTYPEN", "WALDPFLEGEVERTRAGE", "HAB", "BM", "STEH",
                                "PERSRECHTE", "TABELLE", "SP_TABELLE", "STEH_TABELLE", "CALENDAR", "HEF_HOLZERNTE", "HEF_KOSTEN_ERLOESE",
                                "HEF_BIOPROD", "IMPORTFHP", "IMPELDAT", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTVERTRAG",
                                "AUFTRAGE", "ZEITERFASSUNG", "BELEGE", "MITARBEIT_MONATRAP", "MITARBEIT_UBERSICHT", "STEHIMPAPR",
                                "BER_MEL", "BER_MEL_VORLAGE", "TRANS_AUF", "TRANS_AUF_VORLAGE", "LIEFERSCHEIN", "LIEFERSCHEIN_VORLAGE",
                                "ANNAHMESCHEIN", "ANNAHMESCHEIN_VORLAGE", "CIM", "IMPORTCIM", "ANLIEFERBESTAETIGUNG", "ANLIEFERBESTAETIGUNG_VORLAGE",
                                "LOSVORGABE", "LEIST_FOERDER", "REPORT_CUSTOM", "OBRINO_FLACHE", "OBRINO_HOLZEINSCHLAG", "OBRINO_PFLEGE",
                                "OBRINO_PFLANZUNG", "OBRINO_KAEFER", "OBRINO_SONSTIGES", "FBW_BETRIEB", "EUDR", "SOLLSTUNDEN"
                        'Zu bearbeitende Adressenzuordnung per DoubleClick
                        'Übersicht Zeiterfassung (MeinBetrieb) wieder integriert
                        'WPV und Betriebsmittel sind Sonderfall
                        rpgAktionen.Visible = True
                    Case Else

                        rpgAktionen.Visible = False

                End Select
            End If
        End If

        ' Selection is locked for HAB_KOMBI_ nodes; elsewhere it is disabled when the
        ' FILTERSPERREN app setting is True.
        If Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 10) = "HAB_KOMBI_" Then
            rpgSelektion.Enabled = False
        Else
            rpgSelektion.Enabled = Not C_AppSettings.GetAppSettings(Of Boolean)("FILTERSPERREN")
        End If

        ' rpgVertrage shows only for tags whose first 13 characters are "HOLZVERTRAGE_",
        ' underscore included.
        rpgVertrage.Visible = Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 13) = "HOLZVERTRAGE_"

        If e Is Nothing Or Not c_License Or Not enableAccessAction Then
            spezialAktionenEnabled = False
            enableSpezAktionenEx = False
        Else
            ' Both helpers receive the node's read-only flag from C_Rights, so how read-only nodes
            ' limit the special actions is decided inside them.
            spezialAktionenEnabled = EnableSpezialAktionen(CStr(e.Node.Tag), C_Rights.IsNodeReadOnly(CStr(e.Node.Tag)))
            enableSpezAktionenEx = EnableErweiterteSpezialAktionen(CStr(e.Node.Tag), C_Rights.IsNodeReadOnly(CStr(e.Node.Tag)))
        End If

        rpgSpecialAktionen.Visible = spezialAktionenEnabled
        rpgErweiterteSpecialAktionen.Visible = enableSpezAktionenEx

        ' When the map button is hidden but the map grid window is still open, that window is
        ' closed for the new node key.
        If bbiMap.Visibility = BarItemVisibility.Never AndAlso c_mdiRun.RunF_GMapGridView_isOpen(False) Then
            c_mdiRun.RunF_GMapGridView(Me, lastSelectedNode, gvMain, "CLOSE")
        End If

        ' Resets the preview column list carried in the button's Tag to an empty MyList.
        bbiPreviewSpalten.Tag = New MyList("", 0)

        ' Cleared before content loads. C_Alert further down receives whatever values they hold by
        ' then, so the previous node's values cannot reach it.
        MainFrom = ""
        MainWhere = ""

        Dim tvTYPE As String = ""
        'TypeLV-Problem: Bei Einblick Fenster zeigt Details nicht Dialog..., weil Typ von TreeView Node neu ermittelt wird
        If e Is Nothing Or Not c_License Or Not enableAccessAction Then
            tvTYPE = "" 'Wenn keine Lizenz oder Zugriffsrechte im Pfad, kein Aktionen-Menü
        Else
            ' tvTYPE selects the content branch below: "LV", "CUSTOM_LV", "COCKPIT", "DBL", or
            ' anything else, which only empties the grid. Without licence or access it stays "",
            ' which is also the case for that last branch.
            tvTYPE = C_Main_TreeView.tvNode_TypLV(CStr(e.Node.Tag)) 'TvNodeTyp LV/DBL/Leer/CUSTOMNODE
        End If

        rpgErweiterteVerzFunktionen.Visible = (tvTYPE = "LV")
        rpgLohnAuswertung.Visible = False

        btsiLohnAbschliessen.Visibility = BarItemVisibility.Never
        bbiListViewSpalten.Visibility = BarItemVisibility.Always

        ' The preview column button shows only when the PreviewRow key in the grid config of the
        ' ini file is "1".
        bbiPreviewSpalten.Visibility = If(C_XML.IniXmlConfigGridKey("PreviewRow", C_SharedData.IniFilePath) = "1", BarItemVisibility.Always, BarItemVisibility.Never)

        bbiBearbeitenQuick.Visibility = BarItemVisibility.Never


        ' HTML preview is offered only for LV nodes in layout 2.0. Otherwise it is unchecked and
        ' the split container collapses to its first panel, so no preview pane stays open.
        If tvTYPE = "LV" AndAlso C_SharedData.isLayout_2_0 Then
            bciHtmlPreview.Visibility = BarItemVisibility.Always
        Else
            bciHtmlPreview.Checked = False
            bciHtmlPreview.Visibility = BarItemVisibility.Never
            sccGrid.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
        End If


        ' AndAlso binds tighter than Or, so this reads (CN tag AndAlso LV) Or CUSTOM_LV. Custom
        ' list nodes get view, export and actions but no selection or combined model, and
        ' rpgAktionen is set visible here regardless of the earlier result.
        If e.Node.Tag.StartsWith("CN") AndAlso tvTYPE = "LV" Or
        tvTYPE = "CUSTOM_LV" Then
            rpgView.Visible = True
            bbiListViewSpalten.Visibility = BarItemVisibility.Never
            bbiPreviewSpalten.Visibility = BarItemVisibility.Never
            rpgSelektion.Visible = False
            rpgExport.Visible = True
            rpgKombiModel.Visible = False
            rpgAktionen.Visible = True
        ElseIf Mid(CStr(e.Node.Tag), 1, 11) = "FREIOBJEKTE" Then
            rpgView.Visible = (tvTYPE = "LV")
            rpgSelektion.Visible = False
            rpgExport.Visible = (tvTYPE = "LV")
            rpgKombiModel.Visible = False
            bbiListViewSpalten.Visibility = BarItemVisibility.Never
            bbiPreviewSpalten.Visibility = BarItemVisibility.Never

        ElseIf e.Node.Tag.startswith("COCKPIT") Then
            rpgView.Visible = True
            rpgSelektion.Visible = False
            ' Export shows only for cockpit sub-nodes whose part after the first underscore names
            ' a TABLE entry in EINST_COCKPIT. For "COCKPIT_X", InStr gives 8 and Substring(8)
            ' yields "X". AndAlso skips the query for the bare COCKPIT node.
            rpgExport.Visible = e.Node.Tag <> "COCKPIT" AndAlso
InStr(CStr(e.Node.Tag), "_") > 1 AndAlso
C_Data.Table("SELECT ID FROM EINST_COCKPIT WHERE TYPE = 'TABLE' AND NODE_TAG ='" & Replace(CStr(e.Node.Tag.Substring(InStr(CStr(e.Node.Tag), "_"))), "'", "''") & "'").Rows.Count <> 0
            rpgKombiModel.Visible = False

            bbiPreviewSpalten.Visibility = BarItemVisibility.Never
        Else
            rpgView.Visible = (tvTYPE = "LV")
            rpgSelektion.Visible = (tvTYPE = "LV")
            rpgExport.Visible = (tvTYPE = "LV")
            rpgKombiModel.Visible = (tvTYPE = "LV")
        End If


        ' MITARBEIT_ nodes show the Lohn group. The end date appears only for the overview; the
        ' monthly report also gets the closing toggle reset and captioned.
        If e.Node.Tag.ToString.StartsWith("MITARBEIT_") Then
            rpgLohnAuswertung.Visible = True
            beiDateTo.Visibility = CType(IIf(e.Node.Tag.ToString = "MITARBEIT_UBERSICHT", BarItemVisibility.Always, BarItemVisibility.Never), BarItemVisibility)
            If e.Node.Tag.ToString = "MITARBEIT_MONATRAP" Then
                btsiLohnAbschliessen.Visibility = BarItemVisibility.Always
                btsiLohnAbschliessen.Checked = False
                btsiLohnAbschliessen.Caption = ColString("1738")
            End If
            ' When no start date is set, the first day of the current month is used; e.g. on 15
            ' March the start becomes 1 March of the same year.
            If e.Node.Tag.ToString = "MITARBEIT_MONATRAP" AndAlso beiDateFrom.EditValue Is Nothing Then beiDateFrom.EditValue = New Date(Date.Now.Year, Date.Now.Month, 1)
        End If

        ' rpgVersandmodul needs visible export, a visible mail module and the module being allowed
        ' for this tag; the export page follows the export group.
        rpgVersandmodul.Visible = rpgExport.Visible AndAlso C_VersandMail.IsModuleVisible AndAlso C_VersandMail.AllowInNode(e.Node.Tag.ToString)
        rpExport.Visible = rpgExport.Visible

        ' The page shows when either of its two groups is visible.
        rpWeitereFunktionen.Visible = rpgErweiterteVerzFunktionen.Visible Or rpgErweiterteSpecialAktionen.Visible

        ' Per-tag visibility of new, edit, delete and refresh. Tags not listed get all four,
        ' except those starting with LAGER_GRUPPE, which lose new and delete.
        Select Case e.Node.Tag
            Case "TABELLE", "SP_TABELLE", "STEH_TABELLE", "CALENDAR"
                bbiNeu.Visibility = BarItemVisibility.Never
                bbiBearbeiten.Visibility = BarItemVisibility.Always
                bbiLoschen.Visibility = BarItemVisibility.Never
                bbiAktualisieren.Visibility = BarItemVisibility.Never


            Case "IMPORTFHP", "IMPELDAT", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTCIM", "IMPORTVERTRAG"
                bbiNeu.Visibility = BarItemVisibility.Never
                bbiBearbeiten.Visibility = BarItemVisibility.Never

                bbiLoschen.Visibility = BarItemVisibility.Always
                bbiAktualisieren.Visibility = BarItemVisibility.Always
            Case "MITARBEIT_MONATRAP", "MITARBEIT_UBERSICHT"
                bbiNeu.Visibility = BarItemVisibility.Never
                bbiBearbeiten.Visibility = BarItemVisibility.Never
                bbiLoschen.Visibility = BarItemVisibility.Never
                bbiAktualisieren.Visibility = BarItemVisibility.Always

            Case "STEHIMPAPR"
                bbiNeu.Visibility = BarItemVisibility.Never
                bbiBearbeiten.Visibility = BarItemVisibility.Never

                bbiLoschen.Visibility = BarItemVisibility.Always
                bbiAktualisieren.Visibility = BarItemVisibility.Always

            Case "REPORT_CUSTOM"
                bbiNeu.Visibility = BarItemVisibility.Always
                bbiBearbeiten.Visibility = BarItemVisibility.Always
                bbiLoschen.Visibility = BarItemVisibility.Never
                bbiAktualisieren.Visibility = BarItemVisibility.Always

            Case "FBW_BETRIEB", "ZEITERFASSUNG"
                bbiNeu.Visibility = BarItemVisibility.Never
                bbiBearbeiten.Visibility = BarItemVisibility.Always
                bbiLoschen.Visibility = BarItemVisibility.Never
                bbiAktualisieren.Visibility = BarItemVisibility.Always

            Case "VERSAND_MAIL_NO", "VERSAND_MAIL_YES"
                bbiNeu.Visibility = BarItemVisibility.Never
                bbiBearbeiten.Visibility = BarItemVisibility.Always

                bbiLoschen.Visibility = BarItemVisibility.Always
                bbiAktualisieren.Visibility = BarItemVisibility.Always

            Case "VERSAND_DRUCK_NO", "VERSAND_DRUCK_YES", "VERSAND_INTERN_NO", "VERSAND_INTERN_YES"
                bbiNeu.Visibility = BarItemVisibility.Never
                bbiBearbeiten.Visibility = BarItemVisibility.Never

                bbiLoschen.Visibility = BarItemVisibility.Always
                bbiAktualisieren.Visibility = BarItemVisibility.Always
            Case Else

                If Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 12) = "LAGER_GRUPPE" Then
                    bbiNeu.Visibility = BarItemVisibility.Never
                    bbiBearbeiten.Visibility = BarItemVisibility.Always
                    bbiLoschen.Visibility = BarItemVisibility.Never
                    bbiAktualisieren.Visibility = BarItemVisibility.Always
                Else
                    bbiNeu.Visibility = BarItemVisibility.Always
                    bbiBearbeiten.Visibility = BarItemVisibility.Always
                    bbiLoschen.Visibility = BarItemVisibility.Always
                    bbiAktualisieren.Visibility = BarItemVisibility.Always
                End If
        End Select
        ' The filter buttons follow the refresh button's visibility as decided just above.
        bbiGridFilterClear.Visibility = bbiAktualisieren.Visibility
        bbiGridFilteringUI.Visibility = bbiAktualisieren.Visibility


        ' Print-related buttons start hidden; only the node checks below show them again.
        bbiLohnAusdruck.Visibility = BarItemVisibility.Never

        bbiAusdruck.Visibility = BarItemVisibility.Never

        bbiAusdruckEinfachHolz.Visibility = BarItemVisibility.Never

        bbiCocpitDocumnts.Visibility = BarItemVisibility.Never

        ' Print and full-text buttons need a non-empty key, licence and access, otherwise
        ' full-text search is hidden. Branches that don't set bbiFullTextSearch leave it as the
        ' previous node had it.
        If Knoten <> "" And c_License And enableAccessAction Then
            If Knoten = "WALDPFLEGEVERTRAGE" Then
                bbiAusdruck.DropDownControl = pmDxReport
                bbiAusdruck.Visibility = BarItemVisibility.Always
                bbiFullTextSearch.Visibility = BarItemVisibility.Always

            ElseIf Mid(Knoten, 1, 4) = "ADR_" Then

                bbiAusdruck.DropDownControl = pmDxReport
                bbiAusdruck.Visibility = BarItemVisibility.Always
                bbiBearbeitenQuick.Visibility = BarItemVisibility.Always
                bbiFullTextSearch.Visibility = BarItemVisibility.Always
            ElseIf Microsoft.VisualBasic.Left(Knoten, 12) = "HOLZVERTRAGE" Then
                bbiAusdruck.DropDownControl = pmDxReport
                bbiAusdruck.Visibility = BarItemVisibility.Always
            ElseIf Knoten = "STEH" Then
                bbiAusdruck.DropDownControl = pmDxReport
                bbiAusdruck.Visibility = BarItemVisibility.Always
            ElseIf Knoten = "PERSRECHTE" Then
                bbiAusdruck.DropDownControl = pmDxReport
                bbiAusdruck.Visibility = BarItemVisibility.Always
            ElseIf Knoten = "HAB" OrElse Knoten.StartsWith("HAB_KOMBI_") Then
                bbiAusdruckEinfachHolz.DropDownControl = pmDxReport
                bbiAusdruckEinfachHolz.Visibility = BarItemVisibility.Always
                bbiFullTextSearch.Visibility = BarItemVisibility.Always
                bbiBearbeitenQuick.Visibility = BarItemVisibility.Always

            ElseIf Knoten = "WARENKATALOG" Then
                bbiFullTextSearch.Visibility = BarItemVisibility.Always
            ElseIf Knoten = "MITARBEIT_UBERSICHT" Or Knoten = "MITARBEIT_MONATRAP" Then
                bbiLohnAusdruck.Visibility = BarItemVisibility.Always
                bbiAusdruck.Visibility = BarItemVisibility.Never
            ElseIf Knoten.StartsWith("CN") AndAlso tvTYPE = "LV" Then
                ' For custom LV nodes the print menu is offered only when the node's CUSTOM_MENU
                ' row has a non-empty SQL_COMMAND.
                Dim dt_CustomMenu As DataTable = C_Data.Table("SELECT SQL_COMMAND FROM CUSTOM_MENU WHERE NODE_TAG = '" & Replace(Knoten, "'", "''") & "'")
                If dt_CustomMenu.Rows.Count > 0 AndAlso dt_CustomMenu.Rows(0)(0).ToString <> "" Then
                    bbiAusdruck.DropDownControl = pmDxReport
                    bbiAusdruck.Visibility = BarItemVisibility.Always
                End If
                dt_CustomMenu = Nothing
            Else
                bbiAusdruck.Visibility = BarItemVisibility.Never
                bbiFullTextSearch.Visibility = BarItemVisibility.Never
            End If
        Else
            bbiFullTextSearch.Visibility = BarItemVisibility.Never

        End If

        ' From here to bolLoad = False, focus events raised by model changes, grid refreshes or
        ' added user controls return at the top of this handler.
        bolLoad = True

        If Knoten = "STEHIMPAPR" Then
            C_Steh.Winrec_Steh(Me, "STEHIMPAPR")
        End If

        xtcMain.SelectedTabPage = xtpGrid
        If tvTYPE = "LV" AndAlso e.Node.Tag.StartsWith("CN") Or
        tvTYPE = "CUSTOM_LV" Then

            ' Custom list: the grid is cleared, then the column models are built and the stored
            ' standard model is located by item name.
            cbMain.Clear()
            InitModelle_Spalten("VIEW_" & Knoten)

            Dim dtStandardModel As DataTable = C_Data.Table(C_Uni.StandardModel("VIEW_" & Knoten))

            If dtStandardModel.Rows.Count = 0 Then
                z = 0
            Else
                For z = 0 To bsiModel_Spalten.ItemLinks.Count - 1
                    If bsiModel_Spalten.ItemLinks(z).Item.Name.ToString = dtStandardModel.Rows(0)(0).ToString Then Exit For
                Next
                ' A loop with no match ends with z = Count, which is mapped back to 0; e.g. 3
                ' links and no match give z = 3, then 0, the first link.
                z = CType(IIf(z = bsiModel_Spalten.ItemLinks.Count, 0, z), Integer)
            End If

            ' Model_Changed gets False as third argument here and in the cockpit branch, but is
            ' called with two arguments in the LV branch.
            Model_Changed(bsiModel_Spalten.ItemLinks(z), Nothing, False)
            dtStandardModel = Nothing

            ' Columns are cleared before RefreshListView rebuilds the list; loaddx and
            ' setGridVisible then bring the grid into view.
            gvMain.Columns.Clear()
            RefreshListView("")
            loaddx()
            setGridVisible(True)
            llTreeviewDoubleClick.Visible = False

            xtcMain.SelectedTabPage = xtpGrid
        ElseIf tvTYPE = "COCKPIT" Then

            InitModelle_Spalten("VIEW_" & Knoten)
            Dim dtStandardModel As DataTable = C_Data.Table(C_Uni.StandardModel("VIEW_" & Knoten))
            If dtStandardModel.Rows.Count = 0 Then
                z = 0
            Else
                For z = 0 To bsiModel_Spalten.ItemLinks.Count - 1
                    If bsiModel_Spalten.ItemLinks(z).Item.Name = dtStandardModel.Rows(0)(0).ToString Then Exit For
                Next
                z = CType(IIf(z = bsiModel_Spalten.ItemLinks.Count, 0, z), Integer)
            End If

            Model_Changed(bsiModel_Spalten.ItemLinks(z), Nothing, False)
            dtStandardModel = Nothing

            ' The root COCKPIT node hosts a new ucCockpit. "0" is put before the model name so an
            ' empty name converts to 0, while "12" becomes "012", that is 12.
            If Knoten = "COCKPIT" Then

                xtpUserControl.Controls.Clear()
                bbiCocpitDocumnts.Visibility = BarItemVisibility.Always

                Dim ucCockpit As New ucCockpit
                xtpUserControl.Controls.Add(ucCockpit)
                ucCockpit.Dock = DockStyle.Fill
                ucCockpit.RefreshData(CType("0" & bsiModel_Spalten.Name, Integer))

                xtcMain.SelectedTabPage = xtpUserControl
                ' Pending window messages are processed so the hosted control is laid out and
                ' painted before the handler goes on.
                Application.DoEvents()

            ElseIf InStr(Knoten, "_") > 1 Then
                ' The key's part after the first underscore selects the module, e.g. "COCKPIT_ABC"
                ' gives "ABC". When nothing is returned, the page is left unchanged.
                Dim r As CockpitModule = C_Cockpit.InitCockpitModulTag(Knoten.Substring(InStr(Knoten, "_")))

                If r IsNot Nothing Then
                    ' The view group only makes sense when the module shows a grid.
                    rpgView.Visible = r.IsGrid
                    xtpUserControl.Controls.Clear()
                    xtpUserControl.Controls.Add(r)
                    r.Dock = DockStyle.Fill
                    xtcMain.SelectedTabPage = xtpUserControl
                    ' Data is loaded before the column model is applied to it.
                    r.RefreshData()
                    r.LoadDxModel(CType("0" & bsiModel_Spalten.Name, Integer))
                End If

            End If

        ElseIf tvTYPE = "LV" Then
            ' LV nodes: module columns and the column, selection and combined models are set up
            ' from the key. The stored standard combined model for this user, ACL and relation is
            ' then chosen.
            cbMain = C_Gen.FillModuleColumns(Knoten, "")
            InitModelle_Spalten("VIEW_" & Knoten)
            InitModelle_Selektion("SEL_" & Knoten, "")

            Dim Kombimodel As Boolean = False

            InitKombiModelle("KOMBI_" & Knoten)

            Dim dtKombimodelRL As DataTable = C_Data.Table("wfp_MODELS_KOMBI_STANDARD_REL_SEL",
            New SqlParameter() {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
            C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
            C_Data.ParBindNVarCh("RELATION", 50, "KOMBI_" & tlSelNodeKey())})

            If dtKombimodelRL.Rows.Count = 0 Then
                z = 0
            Else
                For z = 0 To bsiKombiModell.ItemLinks.Count - 1
                    If bsiKombiModell.ItemLinks(z).Item.Name.ToString = dtKombimodelRL.Rows(0)(0).ToString Then Exit For
                Next
                z = CType(IIf(z = bsiKombiModell.ItemLinks.Count, 0, z), Integer)
                ' Only a match at index 1 or above counts as a combined model. Index 0, which is
                ' also the no-match fallback, means none, so the standard selection and column
                ' models are applied instead.
                Kombimodel = (z > 0)
            End If

            KombiModel_Changed(bsiKombiModell.ItemLinks(z), Nothing)
            ' HAB_KOMBI_ nodes always switch to the second combined-model link, so that list must
            ' hold at least two links.
            If Knoten.StartsWith("HAB_KOMBI_") Then
                KombiModel_Changed(bsiKombiModell.ItemLinks(1), Nothing)
                Kombimodel = True
            End If
            dtKombimodelRL = Nothing

            ' Without a combined model, the standard selection model is applied before the
            ' standard column model, each falling back to the first link.
            If Not Kombimodel Then
                Dim dtStandardModelSel As DataTable = C_Data.Table(C_Uni.StandardModel("SEL_" & Knoten))
                If dtStandardModelSel.Rows.Count = 0 Then
                    z = 0
                Else
                    For z = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                        If bsiModel_Selektion.ItemLinks(z).Item.Name = dtStandardModelSel.Rows(0)(0).ToString Then Exit For
                    Next
                    z = CType(IIf(z = bsiModel_Selektion.ItemLinks.Count, 0, z), Integer)
                End If

                Selection_Changed(bsiModel_Selektion.ItemLinks(z), Nothing)

                dtStandardModelSel = Nothing

                Dim dtStandardModel As DataTable = C_Data.Table(C_Uni.StandardModel("VIEW_" & Knoten))
                If dtStandardModel.Rows.Count = 0 Then
                    z = 0
                Else
                    For z = 0 To bsiModel_Spalten.ItemLinks.Count - 1
                        If bsiModel_Spalten.ItemLinks(z).Item.Name.ToString = dtStandardModel.Rows(0)(0).ToString Then Exit For
                    Next
                    z = CType(IIf(z = bsiModel_Spalten.ItemLinks.Count, 0, z), Integer)
                End If

                Model_Changed(bsiModel_Spalten.ItemLinks(z), Nothing)
                dtStandardModel = Nothing
            End If
            gvMain.Columns.Clear()
            RefreshListView("")
            loaddx()
            setGridVisible(True)

            xtcMain.SelectedTabPage = xtpGrid
        Else
            ' Other nodes: the grid is emptied. DBL nodes show a hint built from the focused
            ' node's first column text and string 213; all others hide the grid and the hint.
            cbMain.Clear()
            gvMain.Columns.Clear()
            RefreshListView("")

            If tvTYPE = "DBL" Then
                llTreeviewDoubleClick.Visible = True
                ' When nbc_tl has no focused node, the hint text is taken from tl instead.
                If nbc_tl.FocusedNode Is Nothing Then
                    If tl.FocusedNode IsNot Nothing Then
                        Me.llTreeviewDoubleClick.Text = tl.FocusedNode(0) & " " & ColString("213") & ", ..."
                    End If
                Else
                    ' CN nodes show the hint only when their CUSTOM_MENU row has a non-empty
                    ' COMMAND.
                    If nbc_tl.FocusedNode.Tag.ToString.StartsWith("CN") Then
                        Dim dt_CustomMenu As DataTable = C_Data.Table("SELECT COMMAND FROM CUSTOM_MENU WHERE NODE_TAG='" & Replace(nbc_tl.FocusedNode.Tag.ToString, "'", "''") & "'") 'Custommenu -> Select
                        If dt_CustomMenu.Rows.Count = 0 OrElse dt_CustomMenu.Rows(0)(0).ToString = "" Then
                            llTreeviewDoubleClick.Visible = False
                        Else
                            Me.llTreeviewDoubleClick.Text = nbc_tl.FocusedNode(0) & " " & ColString("213") & ", ..."
                        End If
                        dt_CustomMenu = Nothing
                    Else
                        Me.llTreeviewDoubleClick.Text = nbc_tl.FocusedNode(0) & " " & ColString("213") & ", ..."
                    End If
                End If

                setGridVisible(False)
            Else
                setGridVisible(False)
                llTreeviewDoubleClick.Visible = False
            End If

        End If

        ' Loading is finished, so focus events are handled normally again.
        bolLoad = False

        ' For LV nodes, C_FormAction builds the node's custom ribbon actions, takes selected IDs
        ' from GetSelectedIDs and reloads the list through aaf after an add-on runs. This branch
        ' takes precedence, so the cockpit branch is reached only when tvTYPE is not LV.
        If tvTYPE = "LV" Then
            Dim objectname As Object = Me
            Dim aa As New C_FormAction(objectname)
            aa.CustomRibbonAction(Knoten, AddressOf GetSelectedIDs, gvMain)
            AddHandler aa.ActionAfterAddonExecuted, Sub()
                                                        aaf()
                                                    End Sub
        ElseIf Knoten.StartsWith("COCKPIT_") Then
            Dim ctControl As DevExpress.XtraEditors.XtraUserControl = GetUserControl()
            ' Only a hosted CockpitModule supplies its own GetSelectedIDs and aaf for the add-on
            ' actions.
            If ctControl IsNot Nothing AndAlso TypeOf ctControl Is CockpitModule Then
                Dim cp As CockpitModule = CType(ctControl, CockpitModule)
                Dim aa As New C_FormAction(Me)

                aa.CustomRibbonAction(Knoten, AddressOf cp.GetSelectedIDs, gvMain)

                AddHandler aa.ActionAfterAddonExecuted, Sub()
                                                            cp.aaf()
                                                        End Sub


            End If

        End If


        Dim FrmName As String = ""
        ' The alert caption is the display text of nbc_tl's focused node, or of tl's when nbc_tl
        ' has no nodes; it stays empty if neither has a focus.
        If nbc_tl.Nodes.Count = 0 Then
            If tl.FocusedNode IsNot Nothing Then
                FrmName = tl.FocusedNode.GetDisplayText(0)
            End If
        Else
            If nbc_tl.FocusedNode IsNot Nothing Then
                FrmName = nbc_tl.FocusedNode.GetDisplayText(0)
            End If
        End If

        ' C_Alert is rebuilt for every node, and the alert button shows only when it reports a
        ' table.
        cl_Alert = New C_Alert(Me, tlSelNodeKey(), FrmName, alertMain, MainFrom, MainWhere)

        If cl_Alert.Table <> "" Then
            bbiAlert.Visibility = BarItemVisibility.Always
        Else
            bbiAlert.Visibility = BarItemVisibility.Never
        End If
        InitBearbeitenQuickButtons()

        InitLogistikVorlage()

        'Versanddruck in der Node kann nicht in AUFTRAG StornierungL
        ModifyReportsList()

        ' For address nodes, keeps the field name of the first grid column whose Tag after the
        ' first underscore is "65"; e.g. "ADR_65" gives "65". A Tag without an underscore is
        ' compared whole. With no match the value stays empty.
        ColADRUnzulasig = ""
        If CStr(tlSelNodeKey()) <> "" AndAlso Mid(CStr(tlSelNodeKey()), 1, 4) = "ADR_" Then
            For z = 0 To gvMain.Columns.Count - 1
                If Mid(CStr(gvMain.Columns(z).Tag), InStr(CStr(gvMain.Columns(z).Tag), "_") + 1) = "65" Then
                    ColADRUnzulasig = gvMain.Columns(z).FieldName
                    Exit For
                End If
            Next
        End If

        ' Restores the ribbon layout saved for the new node key, after all visibility changes
        ' above.
        C_Position.LoadRibbonSetting("RIBBON_MAIN_" & tlSelNodeKey, rcMain)

        ' Automatic work after switching requires the licence but not the access check.
        If CStr(tlSelNodeKey()) <> "" And c_License Then
            Select Case tlSelNodeKey()

                Case "IMPELDAT", "IMPORTFHP", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTVERTRAG", "STEHIMPAPR"
                    Dim Automat As Boolean = False
                    ' Reads the current user's automatic import flags; Rows(0) expects the user's
                    ' row to exist with non-null flags.
                    Dim dt As DataTable = C_Data.Table("SELECT USERS.AUTOMAT_ELDAT,USERS.AUTOMAT_JALVEVIA,USERS.AUTOMAT_MOBILNG,USERS.AUTOMAT_WFP,AUTOMAT_STEH FROM USERS WHERE USERS.ID = " & CStr(C_SharedData.ID_User))

                    Select Case tlSelNodeKey()
                        Case "IMPELDAT"
                            Automat = CBool(dt.Rows(0)("AUTOMAT_ELDAT"))
                        Case "IMPORTFHP"
                            Automat = CBool(dt.Rows(0)("AUTOMAT_JALVEVIA"))
                        Case "IMPORTNGDATEI"
                            Automat = CBool(dt.Rows(0)("AUTOMAT_MOBILNG"))
                        Case "IMPORTWFP"
                            Automat = CBool(dt.Rows(0)("AUTOMAT_WFP"))
                        Case "STEHIMPAPR"
                            Automat = CBool(dt.Rows(0)("AUTOMAT_STEH"))
                        ' IMPORTVERTRAG never imports automatically.
                        Case "IMPORTVERTRAG"
                            Automat = False
                    End Select

                    dt = Nothing
                    ' Import(False) runs only when the read button is enabled and the user's flag
                    ' for this node is set.
                    If bbiEinlesen.Enabled AndAlso Automat Then
                        Import(False)
                    End If

                Case "WALDPFLEGEVERTRAGE"
                    ' With option EXP_IMP_WPV = "3", import runs first, then export. Export covers
                    ' WPV_KOPF rows changed after LAST_WPV_EXPORT, read with SQL Server style 104
                    ' (dd.mm.yyyy), or every row when no date is stored.
                    If C_Optionen.GetText("EXP_IMP_WPV") = "3" Then

                        Dim onlyWPVID As String = ""
                        Dim datum As String
                        Dim DtLastWPVExportDatum As DataTable
                        Dim strID As String = ""
                        Dim strOut As String = ""
                        Dim strlist As String = ""
                        C_Imp_Exp.SyncWPV_Import(Me, strlist, strOut)


                        If C_Optionen.GetText("LAST_WPV_EXPORT") <> "" Then
                            datum = C_Optionen.GetText("LAST_WPV_EXPORT").ToString
                            onlyWPVID = " WHERE WPV_KOPF.DATUM_ANDERUNG_SUBDATA >  CONVERT(datetime,'" & Replace(datum, "'", "''") & "',104) OR WPV_KOPF.DATUM_ANDERUNG >  CONVERT(datetime,'" & Replace(datum, "'", "''") & "',104)"
                        End If

                        DtLastWPVExportDatum = C_Data.Table(" SELECT WPV_KOPF.ID FROM WPV_KOPF " & onlyWPVID)

                        ' IDs are joined with commas, e.g. rows 5 and 9 give "5,9"; an empty table
                        ' gives "".
                        For z = 0 To DtLastWPVExportDatum.Rows.Count - 1
                            strID = strID & IIf(strID = "", "", ",") & DtLastWPVExportDatum.Rows(z)("ID").ToString
                        Next

                        C_Imp_Exp.SyncWPV_Export(Me, strID, strOut)

                    End If

                Case Else
                    ' Same sync for address nodes when EXP_IMP_ADR is "3"; Mid(key, 1, 3) tests
                    ' only the first three characters.
                    If Mid(tlSelNodeKey(), 1, 3) = "ADR" AndAlso C_Optionen.GetText("EXP_IMP_ADR") = "3" Then

                        Dim onlyADRID As String = ""
                        Dim datum As String
                        Dim dtLastADRExportDatum As DataTable
                        Dim strID As String = ""
                        Dim strOut As String = ""
                        Dim strlist As String = ""
                        C_Imp_Exp.SyncADR_Import(Me, strlist, strOut)
                        If C_Optionen.GetText("LAST_ADR_EXPORT") <> "" Then
                            datum = C_Optionen.GetText("LAST_ADR_EXPORT").ToString
                            onlyADRID = " WHERE ADR.DATUM_ANDERUNG_SUBDATA >  CONVERT(datetime,'" & Replace(datum, "'", "''") & "',104) OR ADR.DATUM_ANDERUNG >  CONVERT(datetime,'" & Replace(datum, "'", "''") & "',104)"
                        End If

                        ' The date filter is appended to both SELECTs, and the second filters
                        ' through the left-joined ADR columns. UNION removes duplicates and names
                        ' its column ID after the first SELECT, so Rows(z)("ID") also reads the
                        ' contact IDs.
                        dtLastADRExportDatum = C_Data.Table(" SELECT ADR.ID FROM ADR " & onlyADRID & " UNION " &
                                             " SELECT   ADR_ANSPRECH.ID_ADR_ANSPP  FROM ADR_ANSPRECH " &
                                             " LEFT JOIN ADR ON ADR.ID = ADR_ANSPRECH.ID_ADR " & onlyADRID)

                        For z = 0 To dtLastADRExportDatum.Rows.Count - 1
                            strID = strID & IIf(strID = "", "", ",") & dtLastADRExportDatum.Rows(z)("ID").ToString
                        Next
                        C_Imp_Exp.SyncADR_Export(strID, strOut)
                    End If

            End Select
        End If

        ' When an import node was denied access, testFiles(True) runs once more at the end.
        If Not enableAccessAction Then testFiles(True)
        ' Resumes the periodic refresh stopped at the start.
        cl_refreshManager?.Start()

    End Sub


    ''' <summary>Written from its caller (the add-on actions of a list node): reloads the list after an add-on ran.</summary>
    Private Sub aaf()
        ' Uses the argument-less form, unlike the RefreshListView("") calls in the node handler
        ' above.
        RefreshListView()
    End Sub

End Class
