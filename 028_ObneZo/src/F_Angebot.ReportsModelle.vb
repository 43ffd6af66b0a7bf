' Builds the offer form's print-template menu and report-preview popup from the shared template
' folder, manages the column model applied to the article grid, and handles several ribbon
' commands. InitReportsList reads the last used template path from the database, lists the
' ANGB_*.repx files, selects one entry through DruckTemplate_Changed, which copies the choice onto
' the print buttons, and then mirrors the list into the preview popup. A model is chosen through
' bbiModelle_ItemClick or bbiModel_Spalten_ItemClick, applied with objArtikelEdit.ModelSet, and
' SetCaptionArt keeps a header button caption in step with bbiModel_Spalten. Editing commands
' share one guard: read-only shows FE-G1-25, a locked offer shows FE-HV-03, and only otherwise
' does the change run.
Imports WfpSVGImageGallery
Imports System.Data.Common
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports LanviVo
Imports DorlaVex
Imports MidetorSVGImageGallery
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports CalneRio
Imports LanreTo
Partial Public Class F_Angebot
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Runs both as a click handler and as a direct call from InitReportsList with an item link as
    ''' sender and Nothing for e; in that case the late-bound sender.Item is the link's item.
    ''' Caption, Tag and Name are copied onto bsiRepTemplate.
    ''' </summary>
    Private Sub DruckTemplate_Changed(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If e Is Nothing Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If

        ' The template path in Tag goes to both print buttons, so whatever they print uses the
        ' selected file; an empty Tag belongs to the ColString("1419") entry, which has no file.
        bbiAusdruck.Tag = bsiRepTemplate.Tag
        bbiAusdruckProbe.Tag = bsiRepTemplate.Tag
    End Sub
    Private Sub InitReportsList()
        ' Old entries go to C_Menu.DisposeItems together with the handler they were wired to, and
        ' the links are then cleared, so each rebuild starts from an empty menu.
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf DruckTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()
        ' Stays True unless the ColString("1419") entry without a file is put into the template
        ' menu. It decides whether the preview popup gets that entry appended at the end.
        Dim bolStdRepAdd As Boolean = True

        Dim StdPfad As String = ""
        Dim dtStdRpt As DataTable

        ' The LEFT JOINs keep a row even when the offer or its document row is missing, and then
        ' ISNULL yields ''. Only the first row is used. The "0" prefix keeps the SQL valid when
        ' IdAngebotKopf is empty; 57 becomes 057, which SQL reads as 57.
        dtStdRpt = C_Data.Table("SELECT  ISNULL(ANGEBOT_DOC.ANGEBOT_LAST_TEMPLATE_PATH,'') AS TEMPLATE_PATH " &
                                " FROM T_KAT_ADRESS " &
                                " LEFT JOIN ANGEBOT_KOPF ON 1=1 AND ANGEBOT_KOPF.ID = 0" & IdAngebotKopf & "" &
                                " LEFT JOIN ANGEBOT_KOPF_DOKUMENTE ANGEBOT_DOC on ANGEBOT_DOC.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID  " &
                                "  WHERE T_KAT_ADRESS.TYP ='" & Replace(KatTyp, "'", "''") & "'")
        If dtStdRpt.Rows.Count > 0 Then
            If dtStdRpt.Rows(0).Item("TEMPLATE_PATH").ToString <> "" Then
                Dim Fi As New IO.FileInfo(dtStdRpt.Rows(0).Item("TEMPLATE_PATH").ToString)
                ' A stored path is only taken over while the file still exists on disk.
                If Fi.Exists Then
                    StdPfad = dtStdRpt.Rows(0).Item("TEMPLATE_PATH").ToString
                End If
            End If
        End If
        dtStdRpt = Nothing
        Dim bytFound As Boolean
        ' When the template folder is missing, no entries are added and bolStdRepAdd stays True,
        ' so the preview popup holds only the ColString("1419") entry.
        If IO.Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim DI As New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim objarrFI As IO.FileInfo() = DI.GetFiles("ANGB_*.repx")
            ' With no usable stored path, a placeholder entry with an empty Tag is added only when
            ' the folder holds no ANGB_*.repx file. If files exist, they are listed without it.
            If StdPfad = "" OrElse Not IO.File.Exists(StdPfad) Then
                StdPfad = ""
                If objarrFI.Length = 0 Then
                    Dim bbi_S As BarItem = New BarButtonItem(rcAngebot.Manager, ColString("1419"), 85)
                    bbi_S.Name = "bbiR_" & bbi_S.Caption
                    bbi_S.Tag = ""
                    bbi_S.ImageOptions.SvgImage = C_ResIconsSVG.GetImageByName("namemanager")
                    AddHandler bbi_S.ItemClick, AddressOf DruckTemplate_Changed
                    CType(bsiRepTemplate, BarLinkContainerItem).AddItem(bbi_S)
                    bolStdRepAdd = False
                End If
            Else
                ' The stored template is added first, so it sits at index 0 even if it lies
                ' outside the folder or doesn't match the file pattern.
                Dim bbi_S As BarItem = New BarButtonItem(rcAngebot.Manager, IO.Path.GetFileNameWithoutExtension(StdPfad), 85)

                bbi_S.Name = "bbiR_" & bbi_S.Caption
                bbi_S.Tag = StdPfad
                bbi_S.ImageOptions.SvgImage = C_ResIconsSVG.GetImageByName("namemanager")
                AddHandler bbi_S.ItemClick, AddressOf DruckTemplate_Changed
                CType(bsiRepTemplate, BarLinkContainerItem).AddItem(bbi_S)
            End If

            For Each FI As IO.FileInfo In objarrFI
                ' The stored file is skipped here so it isn't listed twice. The comparison is
                ' exact, so the same file written with a different path form or casing would
                ' appear twice.
                If StdPfad = FI.FullName Then Continue For
                Dim bbi As BarItem = New BarButtonItem(rcAngebot.Manager, IO.Path.GetFileNameWithoutExtension(FI.FullName), 85)


                bbi.Name = "bbiR_" & bbi.Caption
                bbi.Tag = FI.FullName
                bbi.ImageOptions.SvgImage = C_ResIconsSVG.GetImageByName("namemanager")
                AddHandler bbi.ItemClick, AddressOf DruckTemplate_Changed
                CType(bsiRepTemplate, BarLinkContainerItem).AddItem(bbi)
            Next

        End If
        ' The entry whose Tag equals the stored path is selected. If none matches, the first entry
        ' is selected. With no entries at all, nothing is selected and the print buttons keep
        ' their old Tag.
        If StdPfad <> "" Then
            For iC As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
                If bsiRepTemplate.ItemLinks.Item(iC).Item.Tag = StdPfad Then
                    DruckTemplate_Changed(bsiRepTemplate.ItemLinks.Item(iC), Nothing)
                    bytFound = True
                    Exit For
                End If
            Next
        End If
        If Not bytFound And bsiRepTemplate.ItemLinks.Count > 0 Then
            DruckTemplate_Changed(bsiRepTemplate.ItemLinks.Item(0), Nothing)
        End If
        ' The menu is shown only with two or more entries. A single entry is still selected but
        ' stays hidden.
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)


        CalneRio.C_Menu.DisposeItems(pmReportPreview.ItemLinks, AddressOf bbiRepPreview_ItemClick)

        pmReportPreview.ItemLinks.Clear()
        ' The handler is removed before it may be added again at the end. Without this, each
        ' rebuild would add another subscription and one click would open the preview several
        ' times.
        RemoveHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        bbiReportPreview.Tag = ""
        ' Each template entry is copied into the popup with the same caption and Tag, in the same
        ' order.
        For t As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
            Dim bbi As BarButtonItem = New BarButtonItem(rcAngebot.Manager, bsiRepTemplate.ItemLinks.Item(t).Caption, 85)
            bbi.Tag = bsiRepTemplate.ItemLinks.Item(t).Item.Tag
            Dim bbItemTmp As BarItem = bbi
            AddHandler bbItemTmp.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReportPreview.ItemLinks.Add(bbItemTmp)
        Next
        ' Example: two files and no stored path give two file entries, and this adds a third,
        ' empty-Tag entry, so the popup holds three items.
        If bolStdRepAdd Then
            Dim bbiAddTest As BarItem = New BarButtonItem(rcAngebot.Manager, ColString("1419"), 85)
            bbiAddTest.Name = "bbiR_" & bbiAddTest.Caption
            bbiAddTest.Tag = ""
            AddHandler bbiAddTest.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReportPreview.ItemLinks.Add(bbiAddTest)
        End If

        ' With several entries the button becomes a dropdown and the popup items carry the choice.
        ' Otherwise the button handles the click itself and carries the single entry's Tag, or ""
        ' when the popup is empty.
        If pmReportPreview.ItemLinks.Count > 1 Then
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportPreview.ButtonStyle = BarButtonStyle.Default
            If pmReportPreview.ItemLinks.Count = 1 Then
                bbiReportPreview.Tag = pmReportPreview.ItemLinks.Item(0).Item.Tag
            End If
            AddHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        End If

    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelle.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Zeigen, "", "")
        Else
            If bciGesperrt.Checked Then
                C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Zeigen, "", "")
            Else
                ' A non-numeric Tag, such as the "" set when no model is chosen, gives 0. The
                ' editor gets this ID, and InitModelle_Spalten then reapplies it.
                Dim ID_Model As Integer = IIf(IsNumeric(bbiModel_Spalten.Tag), bbiModel_Spalten.Tag, 0)
                Dim cl As New F_ModelsDX
                cl.Run("VIEW_ANGEBOT_ARTIKEL" & KatTyp, objArtikelEdit.ModelGet, ID_Model, Nothing)
                cl.Dispose()
                InitModelle_Spalten(ID_Model)
            End If
        End If

    End Sub
    ''' <summary>
    ''' ID 0 means the model is resolved from the offer's stored CONFIG_WAREN. The standard model's
    ''' ID is adopted only when its MODEL text still equals that stored text. Otherwise the caption
    ''' falls back to ColString("214") with an empty Tag, and the stored text is still passed to
    ''' ModelSet.
    ''' </summary>
    Private Sub InitModelle_Spalten(ID_Model As Integer)

        Dim strFormat As String = ""
        Dim dt As DataTable
        If ID_Model = 0 Then
            ' Rows(0) assumes the offer row with IdAngebotKopf exists.
            strFormat = C_Data.Table("SELECT CONFIG_WAREN FROM ANGEBOT_KOPF WHERE ID  = " & IdAngebotKopf).Rows(0).Item("CONFIG_WAREN").ToString
            dt = C_Data.Table(C_Uni.StandardModel("VIEW_ANGEBOT_ARTIKEL" & KatTyp))
            If dt.Rows.Count > 0 Then
                'check if is still defined
                If strFormat = dt.Rows(0).Item("MODEL").ToString Then
                    ID_Model = dt.Rows(0).Item("ID")
                End If
            End If
            dt = Nothing
        End If
        bbiModel_Spalten.Caption = ColString("214")
        bbiModel_Spalten.Tag = ""

        dt = C_Data.TableSelect("VIEW_ANGEBOT_ARTIKEL" & KatTyp)
        ' When several rows match, the last one sets the caption and Tag.
        For iC As Integer = 0 To dt.Rows.Count - 1
            If IIf(ID_Model = 0, dt.Rows(iC).Item("MODEL").ToString = strFormat, dt.Rows(iC).Item("ID").ToString = ID_Model) Then
                bbiModel_Spalten.Caption = dt.Rows(iC).Item("NAME").ToString
                bbiModel_Spalten.Tag = dt.Rows(iC).Item("ID").ToString
            End If
        Next
        dt = Nothing
        SetCaptionArt()
        If Not ID_Model = 0 Then
            ' For a nonzero ID, the MODEL text is reloaded from MODELS, so the grid gets the
            ' model's current definition and not the text stored on the offer.
            dt = C_Data.Table("SELECT MODEL FROM MODELS WHERE ID = " & ID_Model)
            If dt.Rows.Count > 0 Then strFormat = dt.Rows(0).Item(0).ToString
            dt = Nothing
        End If
        objArtikelEdit.ModelSet(strFormat)
    End Sub

    Private Sub bbiModel_Spalten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModel_Spalten.ItemClick
        ' Row 0 stands for "no model". Example: models (5,'A') and (7,'B') give SELECT ID,SHORT
        ' FROM (SELECT 0 AS ID,'…' AS SHORT UNION ALL SELECT 5,'A' UNION ALL SELECT 7,'B') A.
        ' Quotes in names are doubled.
        Dim strSQL As String = "SELECT 0 AS ID,'" & ColString("214").ToString.Replace("'", "''") & "' AS SHORT"

        Dim dt As DataTable
        dt = C_Data.TableSelect("VIEW_ANGEBOT_ARTIKEL" & KatTyp)

        For iC As Integer = 0 To dt.Rows.Count - 1
            strSQL = strSQL & " UNION ALL SELECT " & dt.Rows(iC).Item("ID") & ",'" & dt.Rows(iC).Item("NAME").ToString.Replace("'", "''") & "'"
        Next
        dt = Nothing
        strSQL = "SELECT ID,SHORT FROM (" & strSQL & ") A"
        Dim strID As String
        Dim intID As Integer
        ' The "0" prefix turns an empty Tag into "0" and "7" into "07", so the string is always
        ' numeric. After a True result, strID is read back as the chosen ID.
        strID = "0" & bbiModel_Spalten.Tag
        If C_Position.GridHelp(Me, "", strID, strSQL) Then
            intID = strID
            ' The lock checks come after the picker, so the dialog opens even when the offer can't
            ' be changed, and the choice is then discarded.
            If bolReadOnly Then
                C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Zeigen, "", "")
            Else
                If bciGesperrt.Checked Then
                    C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Zeigen, "", "")
                Else
                    If intID = 0 Then
                        bbiModel_Spalten.Caption = ColString("214")
                        bbiModel_Spalten.Tag = ""
                        objArtikelEdit.ModelSet("")
                        SetCaptionArt()
                    Else
                        Dim dtTmp As DataTable = C_Data.Table("SELECT ID,NAME,MODEL FROM MODELS WHERE ID = " & intID)
                        bbiModel_Spalten.Caption = dtTmp.Rows(0).Item("NAME").ToString
                        bbiModel_Spalten.Tag = dtTmp.Rows(0).Item("ID").ToString
                        SetCaptionArt()
                        objArtikelEdit.ModelSet(dtTmp.Rows(0).Item("MODEL").ToString)
                        dtTmp = Nothing
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Has to be called after every change to bbiModel_Spalten.Caption. Otherwise the article
    ''' panel's header button, tagged ART_MODEL_SPALTEN, shows a stale model name.
    ''' </summary>
    Private Sub SetCaptionArt()
        For i As Integer = 0 To docArtikel.CustomHeaderButtons.Count - 1
            If docArtikel.CustomHeaderButtons(i).Properties.Tag = "ART_MODEL_SPALTEN" Then
                docArtikel.CustomHeaderButtons(i).Properties.Caption = bbiModel_Spalten.Caption
            End If
        Next
    End Sub
    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick, bbiVersandMailDruckBckg.ItemClick
        ' Does nothing for an offer that has no positive ID yet.
        If IdAngebotKopf > 0 Then
            Dim cl As New C_VersandMail(Me)
            ' One handler serves both buttons. The background flag is True only for
            ' bbiVersandMailDruckBckg.
            Dim bolBckg As Boolean = CBool(CType(e.Item Is bbiVersandMailDruckBckg, Boolean))
            cl.AddDataForSend(IdAngebotKopf, "F_Angebot", bolBckg)
        End If
    End Sub

    Private Sub bbiAbschlagDelete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbschlagDelete.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Zeigen, "", "")
        Else
            If bciGesperrt.Checked Then
                C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Zeigen, "", "")
            Else
                ' All installment rows of the offer are removed before the taxes are recalculated,
                ' so the new totals no longer include them. The info panel and caption are then
                ' refreshed, with the combined lock state passed on.
                C_Data.ExecuteSQL("DELETE FROM ANGEBOT_ABSCHLAG WHERE ID_ANGEBOT_KOPF = " & IdAngebotKopf)
                C_Angebot.MakeTaxes(IdAngebotKopf)
                objAbschlagInfo.Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
                RefreshCaption()
            End If
        End If
    End Sub

    Private Sub bbiZusTxt1Delete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZusTxt1Delete.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Zeigen, "", "")
        Else
            If bciGesperrt.Checked Then
                C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Zeigen, "", "")
            Else
                ' Clears both the text template reference and the RTF text of slot 1, then reloads
                ' the panel for slot 1.
                C_Data.ExecuteSQL(" UPDATE ANGEBOT_KOPF SET ID_T_ZUSTEXTE1  = NULL,ZUS_TEXT_RTF1 = NULL WHERE ANGEBOT_KOPF.ID = " & IdAngebotKopf)
                objZusTextRTF1Info.Run(IdAngebotKopf, "ANGEBOT_KOPF", 1, bolReadOnly Or bciGesperrt.Checked)
            End If
        End If

    End Sub

    Private Sub bbiZusTxt2Delete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZusTxt2Delete.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Zeigen, "", "")
        Else
            If bciGesperrt.Checked Then
                C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Zeigen, "", "")
            Else
                ' Same as the slot 1 delete, for the second text slot.
                C_Data.ExecuteSQL(" UPDATE ANGEBOT_KOPF SET ID_T_ZUSTEXTE2  = NULL,ZUS_TEXT_RTF2 = NULL WHERE ANGEBOT_KOPF.ID = " & IdAngebotKopf)
                objZusTextRTF2Info.Run(IdAngebotKopf, "ANGEBOT_KOPF", 2, bolReadOnly Or bciGesperrt.Checked)
            End If
        End If
    End Sub

    Private Sub bbiFenster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiFensterEinstellen.ItemClick
        Dim cl As New F_WidgetView_Document
        ' The widget layout is saved under the form name only when the dialog returns True.
        If cl.Run(clVW) Then
            C_Position.SaveWidgetView(Me.Name, wvRechnung)
        End If
        cl.Dispose()

    End Sub
    Private Sub bbiAlert_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim cl As New F_Alert
        ' Opens the alerts bound to this offer's ANGEBOT_KOPF record.
        cl.RunInForm("ANGEBOT_KOPF", IdAngebotKopf)
        cl.Dispose()
    End Sub

    Private Sub bbiAusdruck_HyperlinkClick(sender As Object, e As HyperlinkClickEventArgs) Handles bbiAusdruck.HyperlinkClick

    End Sub

End Class
