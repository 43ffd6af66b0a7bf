' Handles the ribbon actions of the order form: the print-template and report-preview menus, flag
' toggles, print preview and export, mail dispatch, clearing additional texts, linking offers and
' importing dropped documents. InitReportsList scans the template folder and builds two menus from
' one list. It fills bsiRepTemplate first, then copies each of its entries into pmReport.
' RepTemplate_Changed stores the chosen template path in the Tag of bsiRepTemplate and bbiDruck.
' Most database writes key on IdAuftragKopf, and several handlers do nothing while bbiSpeichern is
' enabled, so unsaved edits block direct writes.
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTab

Imports LanviVo
Imports JalviVia
Imports DorlaVex
Imports ValvaLia
Imports CalneRio

Partial Public Class F_Auftrag
    Inherits RibbonForm

#Region "Methods"

    ''' <summary>
    ''' Copies caption, Tag (the template's full path) and Name from the chosen entry to the
    ''' submenu, then hands the path on to bbiDruck. When called directly with e = Nothing, sender
    ''' must be a bar item link, read late-bound through its Item property, as InitReportsList does.
    ''' </summary>
    Private Sub RepTemplate_Changed(sender As Object, e As ItemClickEventArgs)

        If e Is Nothing Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If

        bbiDruck.Tag = bsiRepTemplate.Tag

    End Sub

    ''' <summary>
    ''' Rebuilds both template menus from the AUFTRAG_*.repx files in the template folder. With two
    ''' files there, bsiRepTemplate gets two entries and pmReport gets three, the third having an
    ''' empty Tag. With the folder present but empty, both menus get one entry with an empty Tag.
    ''' With no folder, bsiRepTemplate stays empty and pmReport gets only the extra entry.
    ''' </summary>
    Private Sub InitReportsList()

        ' Decides later whether pmReport gets the extra entry with an empty Tag. It is cleared
        ' only when the folder exists but holds no matching file, because that case already puts
        ' such an entry in the list.
        Dim ExistDefaultPrintTemplate As Boolean = True


        ' Old items are disposed and unhooked from RepTemplate_Changed before the links are
        ' cleared, so repeated calls do not pile up handlers.
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf RepTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()

        Dim strDefaultPrintTemplate As String = ""
        Dim strTempl1 As String = ""
        Dim boolDefaultTemplateSet As Boolean

        If Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim di As New DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim aryFi As FileInfo() = di.GetFiles("AUFTRAG_*.repx")

            '-- ist file vom default report template noch valid ?
            If strDefaultPrintTemplate = "" OrElse File.Exists(strDefaultPrintTemplate) = False Then
                strDefaultPrintTemplate = ""
                ' No template file: a single placeholder entry with an empty Tag keeps the submenu
                ' from being empty.
                If aryFi.Length = 0 Then
                    Dim bbiRepTemplate As BarItem

                    bbiRepTemplate = New BarButtonItem(RibbonControl.Manager, ColString("1419"), 85)
                    bbiRepTemplate.Name = "bbiR_" & bbiRepTemplate.Caption
                    bbiRepTemplate.Tag = ""
                    AddHandler bbiRepTemplate.ItemClick, AddressOf RepTemplate_Changed

                    bsiRepTemplate.AddItem(bbiRepTemplate)
                    ExistDefaultPrintTemplate = False
                End If
            Else
                Dim bbiRepTemplate As BarItem

                ' Caption is the file name without extension, e.g. "AUFTRAG_Standard" for
                ' AUFTRAG_Standard.repx, and Name becomes "bbiR_AUFTRAG_Standard".
                strTempl1 = Path.GetFileNameWithoutExtension(strDefaultPrintTemplate)

                bbiRepTemplate = New BarButtonItem(RibbonControl.Manager, strTempl1, 85)
                bbiRepTemplate.Name = "bbiR_" & bbiRepTemplate.Caption
                bbiRepTemplate.Tag = strDefaultPrintTemplate
                AddHandler bbiRepTemplate.ItemClick, AddressOf RepTemplate_Changed

                bsiRepTemplate.AddItem(bbiRepTemplate)
            End If

            '-- templates der liste hinzufügen
            For Each fi As FileInfo In aryFi

                ' Skips the default file so it is not listed twice when it was already added at
                ' the top.
                If strDefaultPrintTemplate <> fi.FullName Then
                    Dim bbiRepTemplate As BarItem

                    bbiRepTemplate = New BarButtonItem(RibbonControl.Manager, Path.GetFileNameWithoutExtension(fi.FullName), 85)
                    bbiRepTemplate.Name = "bbiR_" & bbiRepTemplate.Caption
                    bbiRepTemplate.Tag = fi.FullName
                    AddHandler bbiRepTemplate.ItemClick, AddressOf RepTemplate_Changed

                    bsiRepTemplate.AddItem(bbiRepTemplate)
                End If

            Next
        End If

        ' Selects the entry whose Tag equals the default path. Without a match the fallback below
        ' picks the first entry.
        If strDefaultPrintTemplate <> "" Then
            For i = 0 To bsiRepTemplate.ItemLinks.Count - 1

                If bsiRepTemplate.ItemLinks(i).Item.Tag = strDefaultPrintTemplate Then
                    RepTemplate_Changed(bsiRepTemplate.ItemLinks(i), Nothing)
                    boolDefaultTemplateSet = True
                    Exit For
                End If
            Next
        End If

        ' Ensures some template is active whenever the list has entries, so bbiDruck.Tag is set.
        If boolDefaultTemplateSet = False And bsiRepTemplate.ItemLinks.Count > 0 Then
            RepTemplate_Changed(bsiRepTemplate.ItemLinks(0), Nothing)
        End If


        ' The submenu appears only when there is a real choice, i.e. at least two entries.
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)

        '------------ report
        CalneRio.C_Menu.DisposeItems(pmReport.ItemLinks, AddressOf bbiRepPreview_ItemClick)

        pmReport.ItemLinks.Clear()

        RemoveHandler bsiRepTemplate.ItemClick, AddressOf bbiRepPreview_ItemClick
        ' The selected path stays in bbiDruck.Tag. Only the submenu's own Tag is reset here.
        bsiRepTemplate.Tag = ""

        For i = 0 To bsiRepTemplate.ItemLinks.Count - 1
            ' Each preview entry takes the caption and template path of the matching submenu
            ' entry, in the same order.
            Dim bbi As New BarButtonItem(RibbonControl.Manager, bsiRepTemplate.ItemLinks(i).Caption, 85)
            bbi.Tag = bsiRepTemplate.ItemLinks(i).Item.Tag

            AddHandler bbi.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReport.ItemLinks.Add(bbi)
        Next

        If ExistDefaultPrintTemplate Then
            Dim bbiRepTemplate As BarItem

            bbiRepTemplate = New BarButtonItem(RibbonControl.Manager, ColString("1419"), 85)
            bbiRepTemplate.Name = "bbiR_" & bbiRepTemplate.Caption
            bbiRepTemplate.Tag = ""
            AddHandler bbiRepTemplate.ItemClick, AddressOf bbiRepPreview_ItemClick

            pmReport.ItemLinks.Add(bbiRepTemplate)
        End If
        ' With several entries the preview button opens a dropdown. With at most one it acts as a
        ' plain button and carries the single entry's Tag itself.
        If pmReport.ItemLinks.Count > 1 Then
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportPreview.ButtonStyle = BarButtonStyle.Default
            If pmReport.ItemLinks.Count = 1 Then
                bbiReportPreview.Tag = pmReport.ItemLinks(0).Item.Tag
            End If
            AddHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        End If

    End Sub

    Private Sub btsiStammdaten_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles btsiStammdaten.CheckedChanged

    End Sub

    Private Sub btsiStammdaten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btsiStammdaten.ItemClick

        ' While unsaved changes exist the click is undone by flipping the check state back.
        If bbiSpeichern.Enabled Then
            btsiStammdaten.Checked = Not btsiStammdaten.Checked
            Return
        End If

    End Sub

    Private Sub btsAbgeschlossen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btsAbgeschlossen.ItemClick

        ' Like the other toggles below, nothing is stored while the save button is enabled, so the
        ' checkbox state and the database can differ until saved.
        If bbiSpeichern.Enabled Then Return

        C_Auftrag.SetAbschliessen(IdAuftragKopf, btsAbgeschlossen.Checked)

        Return

    End Sub

    Private Sub btsZeiterfassung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btsZeiterfassung.ItemClick

        If bbiSpeichern.Enabled Then Return

        ' Stores the check state as 1 or 0. The id is appended after a literal 0, so id 42 yields
        ' "WHERE ID = 042", which compares numerically as 42.
        C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF SET ZEITERFASSUNG = " & (If(btsZeiterfassung.Checked, 1, 0)).ToString & " WHERE ID = 0" & IdAuftragKopf.ToString)

    End Sub

    Private Sub btsiGeoPflicht_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btsiGeoPflicht.ItemClick

        If bbiSpeichern.Enabled Then Return

        ' Same pattern as the time-recording flag, for IST_GEO_PFLICHT.
        C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF SET IST_GEO_PFLICHT = " & (If(btsiGeoPflicht.Checked, 1, 0)).ToString & " WHERE ID = 0" & IdAuftragKopf.ToString)

    End Sub

    '--------------------------

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        ' Only the Info tab produces a preview. The title joins the form caption and the xtcHab
        ' tab text with six spaces.
        Dim grdCtl As New GridControl

        If xtcAuftrag.SelectedTabPage.Name = xtpInfo.Name Then
            grdCtl = gcInfo

            'Ausgewählte TAB Seite Drucken
            C_PrintXtra.DruckPreview(grdCtl, (Me.Text & "      " & xtcHab.SelectedTabPage.Text), 1)
        End If

    End Sub

    ''' <summary>
    ''' Seven export buttons share this handler. The clicked item is passed on, since it is the only
    ''' value that tells them apart.
    ''' </summary>
    Private Sub bbiExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToText.ItemClick

        Dim grdCtl As New GridControl
        Dim grdView As New GridView

        If xtcAuftrag.SelectedTabPage.Name = xtpInfo.Name Then
            grdCtl = gcInfo
            grdView = gvInfo

            c_grid.Export(grdCtl, grdView, e.Item)
        End If

    End Sub

    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick, bbiVersandMailDruckBckg.ItemClick

        ' An order without a positive id has nothing to send.
        If IdAuftragKopf <= 0 Then Return

        Dim CMV As New C_VersandMail(Me)
        ' True only for the background variant of the button. It is passed through to
        ' AddDataForSend.
        Dim b As Boolean = (e.Item Is bbiVersandMailDruckBckg)

        'AUFTRAG, LIEFERSCHEIN, RECHNUNG, MAHNUNG, KALKUL, ANGEBOT, BESTAT
        Select Case xtcAuftrag.SelectedTabPage.Name
            ' Only the calculation, offer and confirmation tabs queue data. Any other tab leaves
            ' the new C_VersandMail without data.
            Case xtpKalkulation.Name
                CMV.AddDataForSend(IdAuftragKopf, "F_Auftrag.Kalkulation", b)
            Case xtpAngebot.Name
                CMV.AddDataForSend(IdAuftragKopf, "F_Auftrag.Angebot", b)
            Case xtpBestatigung.Name
                CMV.AddDataForSend(IdAuftragKopf, "F_Auftrag.Bestaetigung", b)
        End Select

    End Sub
    '-----------------------------
    Private Sub gvDef_Stamm_CustomRowFilter(sender As Object, e As RowFilterEventArgs) Handles gvDef_Stamm.CustomRowFilter
        '//
        '// +++ Custom Row Filtering (nur richtige ACL)
        '//
        If Convert.ToInt32(TryCast(TryCast(sender, GridView).DataSource, DataView)(e.ListSourceRow)("IS_VISIBLE")) <> 1 Then
            ' Rows whose IS_VISIBLE value is not 1 are hidden. Handled = True makes the grid
            ' accept this decision instead of its own filtering.
            e.Visible = False
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Clears the first additional text (reference and RTF) of the current tab's document type,
    ''' then reruns the tab's control so it reloads. Tabs outside these four are left untouched.
    ''' </summary>
    Private Sub bbiZusTxt1Delete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZusTxt1Delete.ItemClick

        If bolReadOnly Then
            ' Read-only orders only get the warning and no update.
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Warnung, "", "") : Return
        End If
        '------------------------------------------------------

        Select Case xtcAuftrag.SelectedTabPage.Name

            Case xtpKalkulation.Name
                C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET ID_T_ZUSTEXTE1  = NULL,ZUS_TEXT_RTF1 = NULL WHERE TYP = 'KALKUL' AND ID_AUFTRAG_KOPF = " & IdAuftragKopf.ToString)
                ucKalkul.Run(bolReadOnly)

            Case xtpAngebot.Name
                C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET ID_T_ZUSTEXTE1  = NULL,ZUS_TEXT_RTF1 = NULL WHERE TYP = 'ANGEBOT' AND ID_AUFTRAG_KOPF = " & IdAuftragKopf.ToString)
                ucAngebot.Run(bolReadOnly)

            Case xtpBestatigung.Name
                C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET ID_T_ZUSTEXTE1  = NULL,ZUS_TEXT_RTF1 = NULL WHERE TYP = 'BESTAT' AND ID_AUFTRAG_KOPF = " & IdAuftragKopf.ToString)
                ucBestat.Run(bolReadOnly)
            Case xtpAbnahme.Name
                C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET ID_T_ZUSTEXTE1  = NULL,ZUS_TEXT_RTF1 = NULL WHERE TYP = 'ABNAHME' AND ID_AUFTRAG_KOPF = " & IdAuftragKopf.ToString)
                ucAbnahme.Run(bolReadOnly)
        End Select

    End Sub

    ''' <summary>
    ''' Mirror of the first-text delete for the second text slot, ID_T_ZUSTEXTE2 and ZUS_TEXT_RTF2.
    ''' </summary>
    Private Sub bbiZusTxt2Delete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZusTxt2Delete.ItemClick

        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Warnung, "", "") : Return
        End If
        '----------------------------------------------------------------------

        Select Case xtcAuftrag.SelectedTabPage.Name

            Case xtpKalkulation.Name
                C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET ID_T_ZUSTEXTE2  = NULL,ZUS_TEXT_RTF2 = NULL WHERE TYP = 'KALKUL' AND ID_AUFTRAG_KOPF = " & IdAuftragKopf.ToString)
                ucKalkul.Run(bolReadOnly)

            Case xtpAngebot.Name
                C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET ID_T_ZUSTEXTE2  = NULL,ZUS_TEXT_RTF2 = NULL WHERE TYP = 'ANGEBOT' AND ID_AUFTRAG_KOPF = " & IdAuftragKopf.ToString)
                ucAngebot.Run(bolReadOnly)

            Case xtpBestatigung.Name
                C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET ID_T_ZUSTEXTE2  = NULL,ZUS_TEXT_RTF2 = NULL WHERE TYP = 'BESTAT' AND ID_AUFTRAG_KOPF = " & IdAuftragKopf.ToString)
                ucBestat.Run(bolReadOnly)
            Case xtpAbnahme.Name
                C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET ID_T_ZUSTEXTE2  = NULL,ZUS_TEXT_RTF2 = NULL WHERE TYP = 'ABNAHME' AND ID_AUFTRAG_KOPF = " & IdAuftragKopf.ToString)
                ucAbnahme.Run(bolReadOnly)
        End Select

    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlert.ItemClick

        ' The alert form is bound to this order's table and id, and is disposed right after
        ' RunInForm returns.
        Dim frm As New F_Alert()
        frm.RunInForm("AUFTRAG_KOPF", IdAuftragKopf.ToString)
        frm.Dispose()

    End Sub

    Private Sub lcErledigungProzent_Click(sender As Object, e As EventArgs) Handles lcErledigungProzent.Click

    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAdd.ItemClick

        ' Lists offers not yet linked to any order whose status number is 1, 2 or 3. Offers
        ' without a status count as 1 through ISNULL. Column aliases come from colString2, and
        ' ORDER BY 2,3 sorts by the address designation and then the number. {0} is filled below
        ' with an optional ACL condition.
        Dim strSql As String = "SELECT ANGEBOT_KOPF.ID" &
                         ",T_KAT_ADRESS.BEZEICHNUNG_ANGEBOT '" & colString2("727") & "'" &
                         ", ANGEBOT_KOPF.NUMMER '" & colString2("1920") & "'" &
                         ", ANGEBOT_KOPF.DATUM_RECH '" & colString2("1919") & "'" &
                         ", ANGEBOT_KOPF.DATUM_VON '" & colString2("1921") & "'" &
                         ", ANGEBOT_KOPF.DATUM_BIS '" & colString2("1922") & "'" &
                         ", T_ANGEBOTSTATUS.LANG '" & colString2("1923") & "'" &
                         ", T_RECHNUNGSART.LANG '" & colString2("1918") & "'" &
                         ", ADR.KURZBEZEICHNUNG '" & colString2("1911") & "'" &
                         ", ANGEBOT_KOPF.NETTOPREIS_ABSCHLAG '" & colString2("1915") & "'" &
                         " FROM ANGEBOT_KOPF " &
                         " LEFT JOIN ACL ON ACL.ID = ANGEBOT_KOPF.ID_ACL" &
                         " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS  " &
                         " LEFT JOIN T_ANGEBOTSTATUS ON T_ANGEBOTSTATUS.ID = ANGEBOT_KOPF.ID_T_ANGEBOTSTATUS" &
                         " LEFT JOIN T_RECHNUNGSART ON T_RECHNUNGSART.ID = ANGEBOT_KOPF.ID_T_RECHNUNGSART  " &
                         " LEFT JOIN ADR ON ADR.ID = ANGEBOT_KOPF.ID_ADR_KU  " &
                         " WHERE ANGEBOT_KOPF.ID_AUFTRAG_KOPF IS NULL" &
                         " AND ISNULL(T_ANGEBOTSTATUS.NUMMER,'1') IN ('1','2','3')" &
                         "{0}" &
                         " ORDER BY 2,3"

        '--- Sicherheit : nur Angebote der gleichen übergeordneten ACL 
        Dim AclInfoDt As DataTable = C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_0 FROM ACL WHERE ID = " & IdACL.ToString)
        ' Without an ACL row or a parent ACL the placeholder becomes empty and offers of every ACL
        ' are shown. Otherwise only offers sharing ID_ACL_1 are listed.
        If AclInfoDt.Rows.Count = 0 OrElse AclInfoDt.Rows(0)("ID_ACL_1").ToString = "" Then
            strSql = String.Format(strSql, "")
        Else
            strSql = String.Format(strSql, " AND ACL.ID_ACL_1 = " & AclInfoDt.Rows(0)("ID_ACL_1").ToString)
        End If

        AclInfoDt = Nothing

        '--------------------------------------------------
        Dim AngebotIds As String = ""

        C_Position.GridHelpMultiselect = True
        ' GridHelp returns the picked ids as one comma-separated string. For "12,15" all offers in
        ' the list are linked to this order, and RefreshAngebote receives 12, the first picked id.
        If C_Position.GridHelp(Me, bbiAdd.Caption, AngebotIds, strSql) Then

            strSql = "UPDATE ANGEBOT_KOPF SET ID_AUFTRAG_KOPF = " & IdAuftragKopf.ToString & " WHERE ID IN (" & AngebotIds & ")"
            C_Data.ExecuteSQL(strSql)
            Dim arrId = Split(AngebotIds, ",")
            RefreshAngebote(CInt(arrId(0)))
            EnableButtons(True)

        End If

    End Sub

    ''' <summary>
    ''' Stores a file in two steps. The stored procedure inserts the metadata row and returns its id
    ''' in the first column, then a second update writes the file bytes into that row. If the
    ''' procedure returns no row the bytes are not stored. True is returned in either case.
    ''' </summary>
    Private Function AuftragDokumenteSave(pFilePath As String) As Boolean

        '---- Übertragen des Files von FileSystem in die DB
        Dim newFile As New FileInfo(pFilePath)

        Dim FileContent As Byte()
        Dim dtTemp As DataTable
        Using fs As FileStream = File.OpenRead(pFilePath)
            ' The whole file is read into memory. CInt on the length throws OverflowException for
            ' files larger than Int32.MaxValue bytes.
            FileContent = New Byte(CInt(fs.Length) - 1) {}
            fs.ReadExactly(FileContent, 0, CInt(fs.Length))
        End Using

        Dim strSQLString As String = "wfp_AUFTRAG_DOKUMENTE_INS"
        Dim cmdParameters() As Microsoft.Data.SqlClient.SqlParameter = {
                                                C_Data.ParBindInt32("pID_AUFTRAG_KOPF", IdAuftragKopf),
                                                C_Data.ParBindNVarCh("pDOKUMENT", 300, newFile.Name.ToString),
                                                C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                C_Data.ParBindDate("pDATUM", DateTime.Now)}

        dtTemp = C_Data.Table(strSQLString, cmdParameters)
        If dtTemp.Rows.Count > 0 Then

            ' Marks the form as changed once a document row exists.
            bolChange = True

            C_Data.ExecuteSQL("UPDATE AUFTRAG_DOKUMENTE SET " &
                             "DOKUMENT_FILE = @DOKUMENT_FILE, " &
                             "ID_USERS_ANDERUNG = " & C_SharedData.ID_User.ToString & ", " &
                             "DATUM_ANDERUNG = GETDATE()" &
                             " WHERE ID = " & dtTemp.Rows(0).Item(0).ToString,
                                   C_Data.ParBindVarBinary("DOKUMENT_FILE", FileContent))

        End If
        Return True

    End Function

    Private Sub gcDokumente_DragDrop(sender As Object, e As DragEventArgs) Handles gcDokumente.DragDrop

        ' Only Move and Copy drops are accepted, and only when the new-document button is visible
        ' and enabled. Otherwise the effect is not checked.
        If bbiDocNeu.Visibility = BarItemVisibility.Always AndAlso bbiDocNeu.Enabled Then
            Select Case e.Effect
                Case DragDropEffects.Move, DragDropEffects.Copy
                    '-- die möglichen "Drop-Effects"
                Case Else
                    Return
            End Select
        End If

        '---- dragged files from filesystem
        Dim ary As String() = e.Data.GetData(DataFormats.FileDrop)

        If ary.Length > 0 Then


            For Each t As String In ary
                ' Files are stored one by one. A False result would stop the loop before the
                ' refresh and message.
                If Not AuftragDokumenteSave(t) Then Exit Sub
            Next

            ' The grid is reloaded and the information message shown once after all files, not per
            ' file.
            RefreshDokumente(0)
            C_MssgBox.Meldung("IN-AD-03", ucMssgBoxTyp.Information, "", "")

        End If

    End Sub

#End Region

End Class
