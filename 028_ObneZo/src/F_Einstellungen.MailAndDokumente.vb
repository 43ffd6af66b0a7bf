' Settings form logic for mail, logistics, shipping and document storage, loading stored options
' into editor controls and keeping dependent controls consistent while the user edits. The refresh
' routines read numeric options through C_Optionen and a mail settings row from the embedded email
' controls, fill the check boxes and fields, and then call the matching ValueChanged handlers
' directly so that required and lock states match the loaded values. The event handlers keep
' related fields in step: they clear and lock paths, cap map zoom values, and make the map user
' field required when a particular provider is chosen. Document export buttons ask for
' confirmation before moving documents out of the database. Legend tables that explain number
' format placeholders are built row by row.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraScheduler
Imports LanviVo
Imports CalbeTra.C_MailConfigaration
Imports JalviVia
Imports WfpLocCore
Imports LanreTo
Imports CalneRio
Imports CylaRa

Partial Public Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub RefreshLogistikJALVEVIA_Global()

        ' Pickup address type 3 checks the supplier box and type 4 checks the sub-supplier box.
        ' Any other value leaves both unchecked, and the type is fetched once for each box.
        Me.uccAbholAdr_Lieferant.ValueChecked = C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ() = 3
        Me.uccAbholAdr_Sublieferant.ValueChecked = C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ() = 4

        ' RefreshData returns the settings row that everything down to the protocol boxes reads
        ' from, so each column name indexed below has to exist in that row.
        Dim r = Me.ucEmailJALVEVIA.RefreshData()
        uccMailInfoMssgJALVEVIA.ValueChecked = CBool(r("USE_DELIVERY_NOTIFICATION"))

        Me.uctPOP3HostJALVEVIA.Value = r("INBOX_HOST").ToString
        Me.uctPOP3PortJALVEVIA.Value = r("INBOX_PORT").ToString
        Me.uctMailboxJALVEVIA.Value = r("MAILBOX").ToString
        Me.uctInboxFolderJALVEVIA.Value = r("INBOX_FOLDER").ToString

        Me.uctPOP3UsernameJALVEVIA.Value = r("INBOX_USERNAME").ToString
        ' The stored inbox password is encrypted and is decrypted with a fixed key and vector
        ' before it is shown in the field.
        Me.uctPOP3PasswordJALVEVIA.Value = C_Password.PasswordDecryptGet(r("INBOX_PASSWORD").ToString, "YOUR_PASSWORD_KEY", "YOUR_PASSWORD_VECTOR")
        Me.uccPOP3lSSLFHP.ValueChecked = CBool(r("INBOX_USE_SSL"))
        Me.uccPOP3OAuthJALVEVIA.ValueChecked = CBool(r("INBOX_AUTH_TYPE"))

        ' At most one protocol box ends up checked, namely the one whose InboxProtocol member
        ' equals the stored value. An unknown value leaves all four unchecked.
        uccFHPprotokol_POP.ValueChecked = r("INBOX_PROTOCOL") = InboxProtocol.POP
        uccFHPprotokol_Imap.ValueChecked = r("INBOX_PROTOCOL") = InboxProtocol.IMAP
        uccFHPprotokol_GraphApi.ValueChecked = r("INBOX_PROTOCOL") = InboxProtocol.MicrosoftGraphApi
        uccFHPprotokol_EWS.ValueChecked = r("INBOX_PROTOCOL") = InboxProtocol.EWS
        ' Invoked explicitly after all four protocol boxes carry their loaded state, so the
        ' controls that depend on the protocol match the loaded settings.
        uccJALVEVIAInboxTyp_ValueChanged()

        uccJALVEVIAAutoDel.ValueChecked = C_Optionen.GetNumber("JALVEVIA_AUTO_LOSCHEN") = 1
        ' The day count is copied only when it is greater than 0. With 0 or a negative number the
        ' control keeps the value it already had.
        If C_Optionen.GetNumber("JALVEVIA_AUTO_LOSCHEN_TAGE") > 0 Then ucnJALVEVIAAutoDelTage.Value = C_Optionen.GetNumber("JALVEVIA_AUTO_LOSCHEN_TAGE")
        ' Brings the required flag of the days field in line with the auto-delete box just loaded.
        uccJALVEVIAAutoDel_ValueChanged()

        uccLieferscheinFreigabeAbgleich.ValueChecked = C_Optionen.GetNumber("LIEFERSCHEIN_FREIGABE_ABGLEICH") = 1
        uccLieferscheinVermCheckDeactive.ValueChecked = C_Optionen.GetNumber("DISABLE_SI_LG_12") = 1
        Me.uccCIMFreigabeAbgleich.ValueChecked = C_Optionen.GetNumber("CIM_FREIGABE_ABGLEICH") = 1
        Me.uccCIMAbgleichAuto.ValueChecked = C_Optionen.GetNumber("CIM_AUTO_ABGLEICH") = 1
    End Sub

#Region "Versandmodul"

    Private Sub RefreshVersandModul()

        uccMailVersandDel.ValueChecked = C_Optionen.GetNumber("VERSANDMODUL_AUTO_LOSCHEN") = 1
        If C_Optionen.GetNumber("VERSANDMODUL_AUTO_LOSCHEN_TAGE") > 0 Then ucnMailVersandDelTage.Value = C_Optionen.GetNumber("VERSANDMODUL_AUTO_LOSCHEN_TAGE")
        ' The data SQL is emptied before uchSQL loads the profile list again.
        uchMailVersandProfile.valueDataTableSQL = ""
        ' Lists the VERSANDMODUL profiles from EINST_EMAIL. The profile with no name is shown as
        ' 'Standard' with ID 0 and is sorted first, because its CASE gives 1 and the order is
        ' descending. The other profiles follow by name, so rows named null, B and A come out as
        ' Standard, A, B.
        C_Comm.uchSQL(uchMailVersandProfile, " SELECT case when  M.PROFILE_NAME is null then 0 else M.ID end ID, ISNULL(M.PROFILE_NAME,'Standard') [KURZ] , M.MAIL_FROM [LANG]  FROM EINST_EMAIL M  WHERE M.PROPERTY_NAME = 'VERSANDMODUL' " &
                      " ORDER BY  CASE WHEN PROFILE_NAME IS NULL THEN 1 ELSE 0 END DESC ,M.PROFILE_NAME")
        ' With no current selection the first entry is taken. Otherwise the existing ID is checked
        ' against the new list, and if that check leaves it empty the first entry is taken
        ' instead.
        If uchMailVersandProfile.ValueID = "" Then
            uchMailVersandProfile.ValueFillFirstOne()
        Else
            uchMailVersandProfile.ValueCheck()
            If uchMailVersandProfile.ValueID = "" Then uchMailVersandProfile.ValueFillFirstOne()
        End If
        ' The profile change handler runs before the mail control below is refreshed.
        uchMailVersandProfile_ValueChanged()

        Dim r = ucEMailVersand.RefreshData()

        ' Outlook and SMTP are mutually exclusive: SMTP is checked exactly when USE_OUTLOOK is
        ' false.
        uccMailVersandOutlook.ValueChecked = CBool(r("USE_OUTLOOK"))
        uccMailVersandSmtp.ValueChecked = Not uccMailVersandOutlook.ValueChecked

        ' Brings the required flag of the days field in line with the loaded auto-delete box.
        uccMailVersandDel_ValueChanged()

    End Sub


#End Region

#Region "Mail Error "

    Private Sub RefreshMailFehler()

        ucEmailError.RefreshData()

    End Sub

#End Region

    ''' <summary>
    ''' The NavLog user becomes required only when the NavLogMapDeProvider row is ticked and demo
    ''' mode is off. Any other AUSWAHL change, on any row, sets the field back to not required.
    ''' </summary>
    Private Sub gvMapProvider_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvMapProvider.CellValueChanged
        ' Negative row handles, such as group or new-item rows, have no data row and are ignored.
        If e.Column.FieldName = "AUSWAHL" AndAlso e.RowHandle >= 0 Then
            Dim Row = gvMapProvider.GetDataRow(e.RowHandle)
            If CBool(Row("KURZ") = "NavLogMapDeProvider") AndAlso CBool(e.Value = True) And uccNavLogDemo.ValueChecked = False Then
                uctNavLog_User.ValueRequired = True
            Else
                uctNavLog_User.ValueRequired = False
            End If
        End If
    End Sub

    Private Sub lcMapLicence_HyperlinkClick(sender As Object, e As HyperlinkClickEventArgs) Handles lcMapLicence.HyperlinkClick
        ' Opens the clicked link through the shell, so the system's default handler for that link
        ' is used.
        System.Diagnostics.Process.Start(New ProcessStartInfo(e.Link) With {.UseShellExecute = True})
    End Sub

    ''' <summary>
    ''' Demo mode empties and locks the user field. Leaving demo mode restores the stored
    ''' GMAP_NAVLOG_USER option rather than any text typed earlier.
    ''' </summary>
    Private Sub uccNavLogDemo_ValueChanged() Handles uccNavLogDemo.ValueChanged
        If uccNavLogDemo.ValueChecked Then
            uctNavLog_User.Value = ""
            uctNavLog_User.ValueLock = True
        Else
            uctNavLog_User.Value = C_Optionen.GetText("GMAP_NAVLOG_USER")
            uctNavLog_User.ValueLock = False
        End If
    End Sub

    Private Sub gvFormatAngebot_PopupMenuShowing(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs) Handles gvFormatAngebot.PopupMenuShowing
        ' Hides every context menu entry of the format grid.
        C_GridDX.AllMenuInVisible(e)
    End Sub

    ''' <summary>
    ''' When the row count changes and the focused row has data, the focused-row handler runs again
    ''' so that dependent controls follow the current row. With no valid focused row nothing
    ''' happens.
    ''' </summary>
    Private Sub gvSyncPath_RowCountChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvSyncPathAdr.RowCountChanged
        If Not IsNothing(gvSyncPathAdr.GetDataRow(gvSyncPathAdr.FocusedRowHandle)) Then
            gvSyncPath_FocusedRowChanged(gvSyncPathAdr, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same as the address path grid: the focused-row handler runs again only when a focused data
    ''' row exists.
    ''' </summary>
    Private Sub gvSyncPathWPV_RowCountChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvSyncPathWPV.RowCountChanged
        If Not IsNothing(gvSyncPathWPV.GetDataRow(gvSyncPathWPV.FocusedRowHandle)) Then
            gvSyncPathWPV_FocusedRowChanged(gvSyncPathWPV, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Builds a three-column legend: a header row with localized captions, then one row per
    ''' placeholder added through tblAddRow.
    ''' </summary>
    Private Sub AddToolTipTable(tlp As TableLayoutPanel)
        tlp.ColumnCount = 3
        tlp.ColumnStyles.Clear()
        tlp.ColumnStyles.Add(New ColumnStyle())
        tlp.ColumnStyles.Add(New ColumnStyle())
        tlp.ColumnStyles.Add(New ColumnStyle())
        tlp.RowStyles.Clear()
        ' The header row is 15 pixels high, and each placeholder row that tblAddRow adds is 12
        ' pixels high.
        tlp.RowStyles.Add(New RowStyle(SizeType.Absolute, 15))

        tlp.Controls.Add(New LabelControl() With {.Text = ColString("1708")}, 0, 0)
        tlp.Controls.Add(New LabelControl() With {.Text = ColString("1709")}, 1, 0)
        tlp.Controls.Add(New LabelControl() With {.Text = ColString("1710")}, 2, 0)

        ' The first group of tables gets 12 placeholders, including the uppercase year, month and
        ' day forms, so RowCount 13 is the header plus 12. The second group gets 8 lowercase-only
        ' placeholders, giving 9. Any other panel gets only the header.
        Select Case tlp.Name
            'https://dev.devexpress.com/DocCenter/E22198
            Case tlpAngebot.Name, tlpVermarktung.Name, tlpLogistikBM.Name, tlpTransport.Name, tlpLieferschein.Name, tlpAnlieferbestatigung.Name, tlpVertrag.Name
                tlp.RowCount = 13
                tblAddRow(tlp, "YYYY")
                tblAddRow(tlp, "YY")
                tblAddRow(tlp, "yyyy")
                tblAddRow(tlp, "yy")
                tblAddRow(tlp, "MM")
                tblAddRow(tlp, "mm")
                tblAddRow(tlp, "DD")
                tblAddRow(tlp, "dd")
                tblAddRow(tlp, "ACL")
                tblAddRow(tlp, "NUM")
                tblAddRow(tlp, "X")
                tblAddRow(tlp, """/\|<>?")
            Case tlpAuftrag.Name, tlpBeleg.Name, tlpBM.Name
                tlp.RowCount = 9
                tblAddRow(tlp, "yyyy")
                tblAddRow(tlp, "yy")
                tblAddRow(tlp, "mm")
                tblAddRow(tlp, "dd")
                tblAddRow(tlp, "ACL")
                tblAddRow(tlp, "NUM")
                tblAddRow(tlp, "X")
                tblAddRow(tlp, """/\|<>?")
        End Select

    End Sub

    ''' <summary>
    ''' The row style is added first, so RowStyles.Count - 1 is the index of the new row. For
    ''' example, after the header the count becomes 2 and the labels go into row 1.
    ''' </summary>
    Private Sub tblAddRow(tlp As TableLayoutPanel, v1 As String)
        tlp.RowStyles.Add(New RowStyle(SizeType.Absolute, 12))
        Dim text2 = ""
        Dim text3 = ""
        Select Case v1
            Case "YYYY"
                text2 = ColString("1711")
                text3 = "2015"
            Case "YY"
                text2 = ColString("1712")
                text3 = "15"
            Case "yyyy"
                text2 = ColString("1713")
                text3 = "2015"
            Case "yy"
                text2 = ColString("1714")
                text3 = "15"
            Case "MM"
                text2 = ColString("1715")
                text3 = "05"
            Case "mm"
                text2 = ColString("1716")
                text3 = "05"
            Case "DD"
                text2 = ColString("1717")
                text3 = "01"
            Case "dd"
                text2 = ColString("1718")
                text3 = "01"
            Case "ACL"
                text2 = ColString("1719")
                text3 = "0001"
            Case "NUM"
                text2 = ColString("1720")
                text3 = "1-999999999"
            Case "X"
                text2 = ColString("1721")
                text3 = "0-9"
            ' This entry has no example value, so its third column stays empty.
            Case """/\|<>?"
                text2 = ColString("1722")
                text3 = ""
            ' An unknown key leaves both texts empty, and only the key itself is placed in column
            ' 0.
            Case Else
        End Select

        If v1 <> "" Then tlp.Controls.Add(New LabelControl() With {.Text = v1}, 0, tlp.RowStyles.Count - 1)
        If text2 <> "" Then tlp.Controls.Add(New LabelControl() With {.Text = text2}, 1, tlp.RowStyles.Count - 1)
        If text3 <> "" Then tlp.Controls.Add(New LabelControl() With {.Text = text3}, 2, tlp.RowStyles.Count - 1)

    End Sub

    Private Sub gvMapProvider_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvMapProvider.CellValueChanging
        If e.Column.FieldName = "AUSWAHL" Then
            ' Writes the edited AUSWAHL value into the row while the editor is still open, so the
            ' change is committed at once and the CellValueChanged handler above reacts without
            ' waiting for the editor to close.
            gvMapProvider.SetRowCellValue(e.RowHandle, e.Column, e.Value)
        End If

    End Sub

#Region "Benachrichtigung"

#Region "Kundenkontakte"

    Private Sub sbFTP_ADR_ExportCsv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbFTP_ADR_ExportCsv.Click
        ' The FTP dialog is opened for ADR_EXPORT_CSV and is told whether the Save button is
        ' currently enabled.
        Dim frm As New F_EinstellungenFTP
        If frm.Run("ADR_EXPORT_CSV", bbiSpeichern.Enabled) Then
            ' After the dialog returns true, the global entry is read again: no user ID, not
            ' marked inadmissible. The first row fills the path and checks the box, and no row
            ' clears both.
            Dim r = DorlaVex.C_Data.Table(" SELECT ID,URL_PATH FROM EINST_FTP WHERE ID_USERS IS NULL  AND ISNULL(UNZULASSIG,0) = 0 AND PROPERTY_NAME ='ADR_EXPORT_CSV'")
            If r.Rows.Count > 0 Then
                uctFTP_ADR_ExportCsv.Value = r.Rows(0)("URL_PATH").ToString
                uccFTP_ADR_ExportCsv.ValueChecked = True
            Else
                Me.uctFTP_ADR_ExportCsv.Value = ""
                Me.uccFTP_ADR_ExportCsv.ValueChecked = False
            End If
        End If
        ' The dialog is disposed whether or not it returned true.
        frm.Dispose()
    End Sub

#End Region

#Region "Dokumente"

    Private Sub sbDokumenteRechExportieren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbDokumenteRechExportieren.Click
        ' The warning needs an explicit Yes. Any other answer leaves the database untouched.
        If C_MssgBox.ucMssgBox("Achtung!!!" & vbCrLf & "Sichern Sie vorher ihre Datenbank!" & vbCrLf & "Stellen Sie sicher, dass genug Speicherplatz auf der Festplatte zur Verfügung steht!" & vbCrLf & vbCrLf &
                               "Alle Dokumente werden aus der Datenbank in das Dateisystem verschoben!" & vbCrLf & "Diese Aktion kann nicht rückgängig gemacht werden!" & vbCrLf & "Kontaktieren Sie ihren Systemadministrator!" & vbCrLf & vbCrLf &
                               "Falls der Export fehlerhaft ist, ist es möglich dass Sie Dokumente verlieren!",
                               ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then

            ' The invoice document converter receives this form and does the move.
            Dim c As New C_Dok_File_Rech
            c.ConvertFile(Me)
        End If
    End Sub

    Private Sub sbDokumenteBMExportieren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbDokumenteBMExportieren.Click
        ' Same confirmation as the invoice export, but here the documents are moved by the BM
        ' converter.
        If C_MssgBox.ucMssgBox("Achtung!!!" & vbCrLf & "Sichern Sie vorher ihre Datenbank!" & vbCrLf & "Stellen Sie sicher, dass genug Speicherplatz auf der Festplatte zur Verfügung steht!" & vbCrLf & vbCrLf &
                               "Alle Dokumente werden aus der Datenbank in das Dateisystem verschoben!" & vbCrLf & "Diese Aktion kann nicht rückgängig gemacht werden!" & vbCrLf & "Kontaktieren Sie ihren Systemadministrator!" & vbCrLf & vbCrLf &
                               "Falls der Export fehlerhaft ist, ist es möglich dass Sie Dokumente verlieren!",
                               ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then

            Dim c As New C_Dok_File_BM
            c.ConvertFile(Me)
        End If
    End Sub

    Private Sub sbDokumentePolterFotoExportieren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbDokumentePolterFotoExportieren.Click
        ' Same confirmation, but here the pile photos are moved by the Polter converter.
        If C_MssgBox.ucMssgBox("Achtung!!!" & vbCrLf & "Sichern Sie vorher ihre Datenbank!" & vbCrLf & "Stellen Sie sicher, dass genug Speicherplatz auf der Festplatte zur Verfügung steht!" & vbCrLf & vbCrLf &
                               "Alle Dokumente werden aus der Datenbank in das Dateisystem verschoben!" & vbCrLf & "Diese Aktion kann nicht rückgängig gemacht werden!" & vbCrLf & "Kontaktieren Sie ihren Systemadministrator!" & vbCrLf & vbCrLf &
                               "Falls der Export fehlerhaft ist, ist es möglich dass Sie Dokumente verlieren!",
                               ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then


            Dim c As New C_Dok_File_Polter
            c.ConvertFile(Me)
        End If
    End Sub

    ''' <summary>
    ''' The path can be edited only while file system storage is checked, and unchecking the box
    ''' also clears the path.
    ''' </summary>
    Private Sub uccDokRechInFilesystem_ValueChanged() Handles uccDokRechInFilesystem.ValueChanged
        ucPathDokRechInFilesystem.ValueLock = Not uccDokRechInFilesystem.ValueChecked
        If uccDokRechInFilesystem.ValueChecked = False Then
            ucPathDokRechInFilesystem.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Same rule for BM documents: the path is locked and emptied while the box is unchecked.
    ''' </summary>
    Private Sub uccDokBMInFilesystem_ValueChanged() Handles uccDokBMInFilesystem.ValueChanged
        ucPathDokBMInFilesystem.ValueLock = Not uccDokBMInFilesystem.ValueChecked
        If uccDokBMInFilesystem.ValueChecked = False Then
            ucPathDokBMInFilesystem.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Same rule for pile photos: the path is locked and emptied while the box is unchecked.
    ''' </summary>
    Private Sub uccDokPolterFotoInFilesystem_ValueChanged() Handles uccDokPolterFotoInFilesystem.ValueChanged
        ucPathPolterFotoInFilesystem.ValueLock = Not uccDokPolterFotoInFilesystem.ValueChecked
        If uccDokPolterFotoInFilesystem.ValueChecked = False Then
            ucPathPolterFotoInFilesystem.Value = ""
        End If
    End Sub

#End Region

#End Region

    Private Sub UctXSDSepaRechnung_ValuePressCtrl() Handles uctXSDSepaRechnung.ValuePressCtrl
        Dim ofd As New OpenFileDialog
        ' The dialog starts in the SepaXSD folder under the application's startup path.
        ofd.InitialDirectory = System.IO.Path.Combine(Application.StartupPath, "SepaXSD")
        ofd.Filter = "xsd schema Rechnung|" & c_verm.SepaXSD_FilterPatern(True)
        If ofd.ShowDialog() = DialogResult.OK Then
            ' Only the file name is stored, not the folder it was chosen from.
            uctXSDSepaRechnung.Value = IO.Path.GetFileName(ofd.FileName)
        End If
    End Sub

    Private Sub uctXSDSepaAbrechnung_ValuePressCtrl() Handles uctXSDSepaAbrechnung.ValuePressCtrl
        Dim ofd As New OpenFileDialog
        ofd.InitialDirectory = System.IO.Path.Combine(Application.StartupPath, "SepaXSD")
        ' Same as the invoice schema picker, except that the filter pattern is requested with
        ' False.
        ofd.Filter = "xsd schema Abrechnung|" & c_verm.SepaXSD_FilterPatern(False)
        If ofd.ShowDialog() = DialogResult.OK Then
            uctXSDSepaAbrechnung.Value = IO.Path.GetFileName(ofd.FileName)
        End If
    End Sub

    Private Sub BbiCustomMap_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCustomMap.ItemClick
        Dim ID = ""
        ' Loads the four localized captions used for the service choices below.
        Dim c = C_Loc.LoadColString(1, "2692,2693,2694,3272", "")

        ' Each choice is a constant SELECT. Single quotes in a caption are doubled to keep the SQL
        ' literal valid, so it's becomes it''s.
        Dim _Filter As New List(Of String) From {"SELECT 'WMTS' ID,  N'" & Replace(CStr(c("2692")), "'", "''") & "' LANG",
                                                 "SELECT 'WMS' ID,  N'" & Replace(CStr(c("2693")), "'", "''") & "' LANG",
                                                 "SELECT 'LAYER' ID,  N'" & Replace(CStr(c("2694")), "'", "''") & "' LANG",
                                                 "SELECT 'LAYER_WMTS' ID,  N'" & Replace(CStr(c("3272")), "'", "''") & "' LANG"}

        ' The choices are joined with UNION ALL for the grid picker, which writes the chosen ID
        ' into ID. A cancel or an empty ID does nothing.
        If C_Position.GridHelp(Me, "Wählen Sie den Geodatendienste", ID, "SELECT * FROM ( " + String.Join(" UNION ALL ", _Filter.ToArray) + " ) M ") Then
            If ID <> "" Then
                Dim f As New F_A_T_GMAP
                ' The map list is refreshed only when the map dialog returns true. The dialog is
                ' disposed either way.
                If f.Run(False, ID) Then
                    RefreshGMap()
                End If
                f.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Both zoom controls share this handler, and either value above 17 is set back to 17. The "0"
    ''' prefix lets an empty value parse as 0, and "18" becomes "018", which is 18 and is then
    ''' capped.
    ''' </summary>
    Private Sub UcnMapZoom_ValueChanged() Handles ucnMapZoom.ValueChanged, ucnMapMaxZoom.ValueChanged
        If CInt("0" + ucnMapMaxZoom.Value) > 17 Then
            ucnMapMaxZoom.Value = 17
        End If
        If CInt("0" + ucnMapZoom.Value) > 17 Then
            ucnMapZoom.Value = 17
        End If
    End Sub

#Region "JALVEVIA - Tab"
    Private Sub uccJALVEVIAAutoDel_ValueChanged() Handles uccJALVEVIAAutoDel.ValueChanged
        ' The day count is required only while auto-delete is enabled.
        ucnJALVEVIAAutoDelTage.ValueRequired = uccJALVEVIAAutoDel.ValueChecked
    End Sub

    Private Sub uccMailVersandDel_ValueChanged() Handles uccMailVersandDel.ValueChanged
        ' Same rule for the shipping module: the day count is required only while auto-delete is
        ' checked.
        ucnMailVersandDelTage.ValueRequired = uccMailVersandDel.ValueChecked
    End Sub

#End Region

    Private Sub gvCustomSP_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvCustomSP.CellValueChanging
        ' immer zulassen, dass die IS_MANUAL Flag gesetzt wird
        If e.Column.FieldName = "IS_MANUAL" Then
            ' The CBool value is written into the row while the editor is still open, so the
            ' CellValueChanged handler below runs right away.
            gvCustomSP.SetRowCellValue(e.RowHandle, "IS_MANUAL", CBool(e.Value))
        End If
    End Sub

    Private Sub gvCustomSP_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvCustomSP.CellValueChanged
        ' Only unchecking IS_MANUAL triggers a reset. Checking it keeps whatever name is currently
        ' entered.
        If e.Column.FieldName = "IS_MANUAL" AndAlso Not CBool(e.Value) Then
            ' Name auf System zurücksetzen
            gvCustomSP.SetRowCellValue(e.RowHandle, "SP_NAME", gvCustomSP.GetRowCellValue(e.RowHandle, "SP_NAME_SYSTEM").ToString())
        End If
    End Sub

    Private Sub gvCustomSP_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvCustomSP.InvalidRowException
        ' unterdrückt die Fehlermeldung
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

End Class
