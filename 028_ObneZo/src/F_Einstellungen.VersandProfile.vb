' Event handlers of the settings form, covering send profiles, report templates, mail-inbox
' options and a custom grid. The grid handlers share one rule: SP_NAME may be edited only on rows
' whose IS_MANUAL is true, and other rows show it in the read-only colour. The profile handlers
' keep the uchMailVersandProfile lookup and ucEMailVersand.ProfileName in step, then reload them.
' The template upload first flags every WEB_REPORT_TEMPLATE row with UNZULASSIG = 1, and each
' matching .repx file on disk clears its row's flag again.
Imports System.Linq
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports JalviVia
Imports ValvaLia
Imports WfpLocCore
Imports LanreTo
Imports CalneRio
Imports ObtaTro
Imports CylaRa
Imports DA = DorlaVex.C_Data
Imports SharedData = LanviVo.C_SharedData

Partial Public Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Rejects a row whose SP_NAME is Nothing or converts to an empty string, which also catches
    ''' DBNull because its ToString is empty. The column error together with e.Valid = False keeps
    ''' the user on the row.
    ''' </summary>
    Private Sub gvCustomSP_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles gvCustomSP.ValidateRow

        If gvCustomSP.GetRowCellValue(e.RowHandle, "SP_NAME") Is Nothing OrElse _
            gvCustomSP.GetRowCellValue(e.RowHandle, "SP_NAME").ToString = "" Then

            gvCustomSP.SetColumnError(gvCustomSP.Columns("SP_NAME"), ColString("2698"))
            e.Valid = False
        End If

    End Sub


    ''' <summary>
    ''' Cancels the editor for SP_NAME on data rows (handle &gt;= 0) whose IS_MANUAL is false, so
    ''' only manual entries can be renamed.
    ''' </summary>
    Private Sub gvCustomSP_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvCustomSP.ShowingEditor

        If gvCustomSP.FocusedRowHandle >= 0 AndAlso Not Nothing Is gvCustomSP.FocusedColumn And gvCustomSP.FocusedColumn.FieldName = "SP_NAME" AndAlso
            Not CBool(gvCustomSP.GetRowCellValue(gvCustomSP.FocusedRowHandle, "IS_MANUAL")) Then '... Überschreibbar
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Paints the same cells that ShowingEditor locks, so the colour matches what can be edited.
    ''' </summary>
    Private Sub gvCustomSP_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles gvCustomSP.RowCellStyle

        If e.RowHandle >= 0 And e.Column.FieldName = "SP_NAME" Then
            If Not CBool(gvCustomSP.GetRowCellValue(e.RowHandle, "IS_MANUAL")) Then '... Überschreibbar
                e.Appearance.BackColor = C_GridDX.ReadOnlyColor
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps the selected tab page to a mail-text key. On any other tab the key stays empty and no
    ''' dialog opens.
    ''' </summary>
    Private Sub bbiEmailText_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmailText.ItemClick

        Dim Key As String = ""
        Select Case xtcBRIRIVO.SelectedTabPage.Name
            Case xtpAnlieferbestatigung.Name : Key = "JALVEVIA_ANLIEFERBESTAETIGUNG"
            Case xtpAnnahmeschein.Name : Key = "JALVEVIA_ANNAHMESCHEIN"
            Case xtpTransport.Name : Key = "JALVEVIA_TRANSPORTAUFTRAG"
            Case xtpLogistikBM.Name : Key = "JALVEVIA_BEREITSMELDUNG"
            Case xtpLieferschein.Name : Key = "JALVEVIA_LIEFERSCHEIN"
        End Select

        If Key <> "" Then
            Dim frm As New F_EinstellungenMailText
            ' The read-only state of the form is passed on, so the text dialog follows the form's
            ' edit mode.
            frm.Run(Key, bolReadOnly)
            frm.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Keeps the tooltip size between 8 and 25 and falls back to 14 otherwise.
    ''' </summary>
    Private Sub ucnGeoPOIToolTipSize_ValueChanged() Handles ucnGeoPOIToolTipSize.ValueChanged

        Const min As Double = 8
        Const max As Double = 25

        ' The "0" prefix turns an empty value into "0", which is below min and so triggers the
        ' message. The string is converted to Double for the comparison. For example, "30" becomes
        ' "030", which is 30 > 25, so the value is reset to 14.
        Dim value As String = "0" & ucnGeoPOIToolTipSize.Value
        If value < min Or value > max Then
            C_MssgBox.Meldung($"FE-G1-50{{{ucnGeoPOIToolTipSize.ValueCaption}}}{{{min}}}{{{max}}}", ucMssgBoxTyp.Critical, "", "")
            ucnGeoPOIToolTipSize.Value = CStr(14)
            ucnGeoPOIToolTipSize.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same bounds check and fallback of 14 as above, for the tooltip size of the active POI.
    ''' </summary>
    Private Sub ucnGeoPOIActToolTipSize_ValueChanged() Handles ucnGeoPOIActToolTipSize.ValueChanged

        Const min As Double = 8
        Const max As Double = 25

        Dim value As String = "0" & ucnGeoPOIActToolTipSize.Value
        If value < min Or value > max Then
            C_MssgBox.Meldung($"FE-G1-50{{{ucnGeoPOIActToolTipSize.ValueCaption}}}{{{min}}}{{{max}}}", ucMssgBoxTyp.Critical, "", "")
            ucnGeoPOIActToolTipSize.Value = CStr(14)
            ucnGeoPOIActToolTipSize.Focus()
        End If

    End Sub

    Private Sub bbiRepTemplateUpload_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRepTemplateUpload.ItemClick

        ' Stops before any database change if the template folder does not exist.
        If Not System.IO.Directory.Exists(SharedData.PathPrintTempLates) Then
            C_MssgBox.Meldung("FE-GL-47{" & ucPathTemplates.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        If C_MssgBox.Meldung("SI-G1-09{" & SharedData.PathPrintTempLates & "}", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then Exit Sub

        Dim di As New IO.DirectoryInfo(SharedData.PathPrintTempLates)
        ' Only *.repx files directly inside the folder are read, not those in subfolders.
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.repx")

        ' With no templates found the table is left untouched, so existing flags stay as they are.
        If aryFi.Length = 0 Then
            C_MssgBox.ucMssgBox("Es ist keine Berichtsvorlage vorhanden$", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))

        ' Flags every template first. Rows whose file is missing, skipped or unreadable keep
        ' UNZULASSIG = 1 after the loop.
        DA.ExecuteSQL("UPDATE WEB_REPORT_TEMPLATE SET UNZULASSIG =1")
        ' The existing rows are read once before the loop and matched by file name in memory.
        Dim tab As DataTable = DA.Table("SELECT R.ID, R.DOKUMENT, R.DATUM_ANDERUNG FROM WEB_REPORT_TEMPLATE R")
        Dim SQL As String = ""

        Dim i As Integer = 0
        Dim countIns As Integer = 0
        Dim CountUpd As Integer = 0

        Dim objFile As New C_File

        For Each fi As IO.FileInfo In aryFi
            Dim Dokument As String

            i = i + 1
            WaitFormDialog.SetWaitFormDescription($"{ColString("1427")} ... {i}/{aryFi.Length}")

            Dokument = fi.Name
            Dim DokumentTyp As String = C_ReportPrefix.GetReportPrefix(fi.FullName)
            ' Files without a report prefix, or not recognised as a new XML template, are skipped
            ' and counted nowhere.
            If DokumentTyp <> "" AndAlso C_Reports.IsNewXmlTemplate(fi.FullName) Then

                Dim dr As DataRow =
                    (From w In tab Where w.Field(Of String)("DOKUMENT") = Dokument).FirstOrDefault

                If dr Is Nothing Then
                    ' The current user is stored as both creator and changer. Quotes are doubled
                    ' so the names fit the SQL literal. DokumentTyp and the file name are never
                    ' empty here, so the NULL branches are not reached.
                    SQL = String.Format("INSERT INTO WEB_REPORT_TEMPLATE (ID_USERS,ID_USERS_ANDERUNG,ID_ACL,TYP,DOKUMENT,DOKUMENT_FILE,IST_XML)  " &
                                        " VALUES ({0},{0},{1},{2},{3},@DOKUMENT_FILE,1) ",
                                        SharedData.ID_User, SharedData.ID_ACL,
                                        If(DokumentTyp = "", "NULL", "'" & Replace(DokumentTyp, "'", "''") & "'"),
                                        If(Dokument = "", "NULL", "'" & Replace(Dokument, "'", "''") & "'"))
                    Dim bytes() As Byte = C_File.GetBytesFromFile(fi.FullName)
                    ' A row is inserted and counted only if the file bytes could be read. The
                    ' content is bound as a varbinary parameter.
                    If bytes IsNot Nothing Then
                        countIns = countIns + 1
                        DA.ExecuteSQL(SQL, DA.ParBindVarBinary("@DOKUMENT_FILE", bytes))
                    End If
                Else
                    ' An existing row is compared by time: a file written after the stored
                    ' DATUM_ANDERUNG replaces the content and gets the server time as its new
                    ' stamp.
                    Dim fileDate As Date = CDate(dr("DATUM_ANDERUNG"))
                    If fi.LastWriteTime > fileDate Then
                        ' The "0" prefix keeps the SQL numeric, so an ID of "42" gives ID=042. The
                        ' same applies to the user id.
                        SQL = "UPDATE WEB_REPORT_TEMPLATE SET UNZULASSIG =0, DATUM_ANDERUNG =getdate() ," &
                              "ID_USERS_ANDERUNG=0" & SharedData.ID_User & " ,DOKUMENT_FILE = @DOKUMENT_FILE " &
                              "  WHERE ID=0" & dr("ID").ToString
                        Dim bytes() As Byte = C_File.GetBytesFromFile(fi.FullName)
                        If bytes IsNot Nothing Then
                            CountUpd = CountUpd + 1
                            DA.ExecuteSQL(SQL, DA.ParBindVarBinary("@DOKUMENT_FILE", bytes))
                        End If
                    Else
                        ' An unchanged file only clears its row's flag; its content is not sent
                        ' again.
                        DA.ExecuteSQL("UPDATE WEB_REPORT_TEMPLATE SET UNZULASSIG =0 " &
                                      "WHERE ID=0" & dr("ID").ToString)
                    End If
                End If

            End If

        Next

        WaitFormDialog.CloseForm()

        ' The summary reports only the insert and update counts, not skipped or unchanged files.
        C_MssgBox.ucMssgBox(C_Loc.MeldungText("IN-GL-31") & vbNewLine &
            $"{countIns} Dateien eingefügt, {CountUpd} Dateien aktualisiert", ucMssgBoxTyp.Information, "", "")

    End Sub

    ''' <summary>
    ''' The inbox folder can be edited only for IMAP and is cleared when locked. EWS locks and
    ''' clears the port, SSL and OAuth. For example, switching to POP locks and clears the folder
    ''' but unlocks the port.
    ''' </summary>
    Private Sub uccJALVEVIAInboxTyp_ValueChanged() Handles uccFHPprotokol_Imap.ValueChanged, uccFHPprotokol_POP.ValueChanged, uccFHPprotokol_EWS.ValueChanged

        uctInboxFolderJALVEVIA.ValueLock = Not uccFHPprotokol_Imap.ValueChecked
        If uctInboxFolderJALVEVIA.ValueLock Then uctInboxFolderJALVEVIA.Value = ""

        uctPOP3PortJALVEVIA.ValueLock = uccFHPprotokol_EWS.ValueChecked
        uccPOP3lSSLFHP.ValueLock = uccFHPprotokol_EWS.ValueChecked
        uccPOP3OAuthJALVEVIA.ValueLock = uccFHPprotokol_EWS.ValueChecked
        If uccFHPprotokol_EWS.ValueChecked Then
            uctPOP3PortJALVEVIA.Value = ""
            uccPOP3lSSLFHP.ValueChecked = False
            uccPOP3OAuthJALVEVIA.ValueChecked = False
        End If

    End Sub

    Private Sub sbFTP_Upgrade_Click(sender As Object, e As EventArgs) Handles sbUpgradeFTP.Click

        Dim frm As New F_EinstellungenFTP
        ' The edit-mode state is passed on. The FTP row is reloaded only when Run returns True,
        ' taking the first active UPGRADE_VERSION entry. Without such an entry the path is emptied
        ' and the check box cleared.
        If frm.Run("UPGRADE_VERSION", bbiSpeichern.Enabled) Then
            Dim dt As DataTable = DA.Table(" SELECT ID, URL_PATH FROM EINST_FTP WHERE ISNULL(UNZULASSIG,0) = 0 AND PROPERTY_NAME ='UPGRADE_VERSION'")
            If dt.Rows.Count > 0 Then
                uctUpgradeFTP.Value = dt.Rows(0)("URL_PATH").ToString
                uccUpgradeFTP.ValueChecked = True
            Else
                uctUpgradeFTP.Value = ""
                uccUpgradeFTP.ValueChecked = False
            End If
            dt = Nothing
        End If
        frm.Dispose()
        ' This runs even when the dialog was cancelled: the local upgrade path is locked whenever
        ' the FTP option is checked.
        ucpcUpgradePath.ValueLock = uccUpgradeFTP.ValueChecked

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub

    ''' <summary>
    ''' The symbol is taken only on OK. The picker control is disposed in both cases.
    ''' </summary>
    Private Sub uctSymbol_ValuePressCtrl() Handles uctBririvoBMPoiSymbol.ValuePressCtrl
        Dim ctrl As New CalneRio.GeoElementSymbolControl()
        If DevExpress.XtraEditors.XtraDialog.Show(ctrl, uctBririvoBMPoiSymbol.ValueCaption, MessageBoxButtons.OKCancel) = DialogResult.OK Then
            uctBririvoBMPoiSymbol.Value = ctrl.GetSymbolType()
        End If
        ctrl.Dispose()
    End Sub

    Private Sub bciPasswordDPAPI_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciPasswordDPAPI.ItemClick

        ' The check state is flipped here by hand before the DPAPI password handling runs. The
        ' general tab is then refreshed to show the result.
        CType(e.Item, DevExpress.XtraBars.BarCheckItem).Checked = Not CType(e.Item, DevExpress.XtraBars.BarCheckItem).Checked
        C_Password.ActivateDPAPIPassword(Me)
        RefreshAllgemein()

    End Sub

    Private Sub uchMailVersandProfile_ValueChanged() Handles uchMailVersandProfile.ValueChanged
        ' ValueID "0" means that no profile is chosen, so the e-mail control gets an empty profile
        ' name.
        If uchMailVersandProfile.ValueID = "0" Then
            ucEMailVersand.ProfileName = ""
        Else
            ucEMailVersand.ProfileName = uchMailVersandProfile.Value
        End If
        ucEMailVersand.RefreshData()
    End Sub

    Private Sub btnVersandProfileAdd_Click(sender As Object, e As EventArgs) Handles btnVersandProfileAdd.Click
        ' The name is limited to 75 characters when the editor is a plain text edit. A cancelled
        ' or empty input changes nothing.
        Dim args As DevExpress.XtraEditors.XtraInputBoxArgs = New DevExpress.XtraEditors.XtraInputBoxArgs With {
            .Prompt = $"Bitte geben Sie Ihr {uchMailVersandProfile.ValueCaption} ein.$",
            .Caption = uchMailVersandProfile.ValueCaption,
            .DefaultResponse = "",
            .DefaultButtonIndex = 0}
        If TypeOf args.Editor.Properties Is DevExpress.XtraEditors.Repository.RepositoryItemTextEdit Then
            CType(args.Editor.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 75
        End If
        Dim outText As Object = DevExpress.XtraEditors.XtraInputBox.Show(args)
        If outText IsNot Nothing AndAlso Not String.IsNullOrEmpty(CStr(outText)) Then
            ' The typed name is loaded as the only lookup row, with ID -1, which marks it as a
            ' profile not yet stored. Quotes are doubled for the literal.
            C_Comm.uchSQL(uchMailVersandProfile, $" SELECT -1 ID, '{outText.ToString().Replace("'", "''")}' [KURZ] , null [LANG] ")
            uchMailVersandProfile.ValueID = CStr(-1)
            uchMailVersandProfile.Value = outText.ToString()
            uchMailVersandProfile.ValueLong = ""
            ucEMailVersand.ProfileName = outText.ToString()
            ucEMailVersand.RefreshData()
            ' Switches the form into edit mode so that the new profile can be filled in.
            bbiBearbeiten.PerformClick()
        End If


    End Sub

    Private Sub btnVersandProfileDel_Click(sender As Object, e As EventArgs) Handles btnVersandProfileDel.Click
        ' Deletes the selected profile row. With ValueID "5" the condition reads ID =05.
        DA.ExecuteSQL("DELETE FROM EINST_EMAIL WHERE PROPERTY_NAME ='VERSANDMODUL' AND ID =0" & uchMailVersandProfile.ValueID)
        RefreshVersandModul()
    End Sub
    Private Sub btnVersandProfileChange_Click(sender As Object, e As EventArgs) Handles btnVersandProfileChange.Click
        Dim args As DevExpress.XtraEditors.XtraInputBoxArgs = New DevExpress.XtraEditors.XtraInputBoxArgs With {
            .Prompt = $"Bitte geben Sie Ihr {uchMailVersandProfile.ValueCaption} ein.$",
            .Caption = uchMailVersandProfile.ValueCaption,
            .DefaultResponse = "",
            .DefaultButtonIndex = 0}
        If TypeOf args.Editor.Properties Is DevExpress.XtraEditors.Repository.RepositoryItemTextEdit Then
            CType(args.Editor.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 75
        End If
        Dim outText As Object = DevExpress.XtraEditors.XtraInputBox.Show(args)
        If outText IsNot Nothing AndAlso Not String.IsNullOrEmpty(CStr(outText)) Then
            ' Renames the selected profile in EINST_EMAIL and then reloads the profile list.
            DA.ExecuteSQL("UPDATE EINST_EMAIL SET PROFILE_NAME = '" & outText.ToString().Replace("'", "''") & "' WHERE PROPERTY_NAME ='VERSANDMODUL' AND ID =0" & uchMailVersandProfile.ValueID)
            uchMailVersandProfile.Value = CStr(outText)
            RefreshVersandModul()
        End If


    End Sub

    ''' <summary>
    ''' Tab control that sets the ContainerControl style when it is created.
    ''' </summary>
    Public Class MyTabControl : Inherits DevExpress.XtraTab.XtraTabControl

        Public Sub New()
            Me.SetStyle(ControlStyles.ContainerControl, True)
        End Sub

    End Class

End Class
