' Holds the settings form's save helpers, toolbar buttons, tab and grid handlers, and licence
' requests. Plain options go through LanviVo.C_Optionen by property name. Mail settings are
' written as an EINST_EMAIL row, keyed by the ID that the matching email control's SaveData
' returns, so SaveData must run first. Cancel reloads every settings section through its Refresh
' routine and then resets the buttons; tab clicks and grid row changes also drive EnableButtons.
' The licence button asks for a service login, retries on error codes 001 and 002, and then
' reduces LIZENZ_KEY to one row before writing the encrypted key and address.
Partial Public Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub SaveMailFehler()

        ' Option key under which the error-report mail address is stored.
        Dim strPropertyName As String = "FEHLER_APP_MAIL"

        ' The entered address goes through CalbeTra.C_MailChecking.ValidEmailAddress with an empty
        ' second argument, and that result is what gets stored. The option is written before the
        ' control saves its own data.
        LanviVo.C_Optionen.SetText(strPropertyName, CalbeTra.C_MailChecking.ValidEmailAddress(uctMailtoErr.Value, ""))

        ' The ID returned by SaveData is ignored here, unlike the two mailbox helpers below,
        ' because no EINST_EMAIL columns are added for this control.
        ucEmailError.SaveData()

    End Sub

    Private Sub SaveLogistikJALVEVIA_Mail()
        ' Protocol codes: POP 0, IMAP 1, Graph API 2, EWS 3. The checks run in order, so the last
        ' checked box wins. POP is tested last and beats the others, and 0 also stays when nothing
        ' is checked. Example: IMAP and EWS checked gives 3; IMAP and POP checked gives 0.
        Dim intMT As Integer = 0
        If uccFHPprotokol_Imap.ValueChecked Then intMT = 1
        If uccFHPprotokol_GraphApi.ValueChecked Then intMT = 2
        If uccFHPprotokol_EWS.ValueChecked Then intMT = 3
        If uccFHPprotokol_POP.ValueChecked Then intMT = 0

        ' SaveData must run before the update below, because its return value is the ID of the
        ' EINST_EMAIL row that the update targets.
        Dim intEmailID As Integer = ucEmailJALVEVIA.SaveData()

        ' Table, key column, key value, then column/value pairs. The host, port, user, folder and
        ' mailbox entries pass the controls themselves. The password is encrypted with
        ' LanreTo.C_Password.PasswordEncryptSet before storage. Check boxes become 1 or 0, and
        ' USE_OUTLOOK is always 0 for this mailbox.
        LanviVo.C_Layout.ExecuteFormatSQL("EINST_EMAIL", "ID", intEmailID,
                             {{"PROPERTY_NAME", "LOGISTIK_JALVEVIA"},
                              {"INBOX_HOST", uctPOP3HostJALVEVIA},
                              {"INBOX_PORT", uctPOP3PortJALVEVIA},
                              {"INBOX_USERNAME", uctPOP3UsernameJALVEVIA},
                              {"INBOX_PASSWORD", LanreTo.C_Password.PasswordEncryptSet(uctPOP3PasswordJALVEVIA.Value, "<PASSWORD_KEY>", "<PASSWORD_VECTOR>")},
                              {"INBOX_FOLDER", uctInboxFolderJALVEVIA},
                              {"MAILBOX", uctMailboxJALVEVIA},
                              {"INBOX_USE_SSL", If(uccPOP3lSSLFHP.ValueChecked, 1, 0)},
                              {"INBOX_AUTH_TYPE", If(uccPOP3OAuthJALVEVIA.ValueChecked, 1, 0)},
                              {"INBOX_PROTOCOL", intMT},
                              {"USE_DELIVERY_NOTIFICATION", If(uccMailInfoMssgJALVEVIA.ValueChecked, 1, 0)},
                              {"USE_OUTLOOK", 0}})
    End Sub

    Private Sub SaveLogistikJALVEVIA_Global()

        ' Pickup address type is 4 when the sub-supplier box is checked, otherwise 3.
        LanviVo.C_Optionen.SetNumber("JALVEVIA_ABHOLADR_JALVEVIA_TYP", If(uccAbholAdr_Sublieferant.ValueChecked, 4, 3))

        LanviVo.C_Optionen.SetNumber("JALVEVIA_AUTO_LOSCHEN", If(uccJALVEVIAAutoDel.ValueChecked, 1, 0))
        ' Prefixing "0" turns an empty field into 0 and leaves numbers intact ("14" becomes "014",
        ' then 14). Text that is not a number makes CInt throw.
        LanviVo.C_Optionen.SetNumber("JALVEVIA_AUTO_LOSCHEN_TAGE", CInt("0" & ucnJALVEVIAAutoDelTage.Value))

        LanviVo.C_Optionen.SetNumber("LIEFERSCHEIN_FREIGABE_ABGLEICH", If(uccLieferscheinFreigabeAbgleich.ValueChecked, 1, 0))
        ' DISABLE_SI_LG_12 is 1 when the deactivation box is checked, so checked means the check
        ' is off.
        LanviVo.C_Optionen.SetNumber("DISABLE_SI_LG_12", If(uccLieferscheinVermCheckDeactive.ValueChecked, 1, 0))

        LanviVo.C_Optionen.SetNumber("CIM_FREIGABE_ABGLEICH", If(uccCIMFreigabeAbgleich.ValueChecked, 1, 0))
        LanviVo.C_Optionen.SetNumber("CIM_AUTO_ABGLEICH", If(uccCIMAbgleichAuto.ValueChecked, 1, 0))

    End Sub

    Private Sub SaveMailVersandModul()

        LanviVo.C_Optionen.SetNumber("VERSANDMODUL_AUTO_LOSCHEN", If(uccMailVersandDel.ValueChecked, 1, 0))
        ' Same "0" prefix as for the JALVEVIA days: an empty field is stored as 0.
        LanviVo.C_Optionen.SetNumber("VERSANDMODUL_AUTO_LOSCHEN_TAGE", CInt("0" & ucnMailVersandDelTage.Value))

        ' Only USE_OUTLOOK is set on the row that SaveData wrote; every other column of that row
        ' keeps what SaveData stored.
        Dim intEmailID As Integer = ucEMailVersand.SaveData()
        LanviVo.C_Layout.ExecuteFormatSQL("EINST_EMAIL", "ID", intEmailID,
                             {{"USE_OUTLOOK", uccMailVersandOutlook}})
    End Sub

    ''' <summary>
    ''' Compares the path now in the control with the stored option and warns about three
    ''' transitions: moving documents into the file system (new path, none stored), back into the
    ''' database (path cleared), or to another folder (both set but different). An unchanged path,
    ''' or both empty, returns True without a prompt. The function only asks for confirmation and
    ''' moves nothing itself.
    ''' </summary>
    Private Function DokumemtFileSystemCheck(pCaption As String, pUctPathDocument As ObraBex.ucPathChooser, pOptionenPropertyName As String) As Boolean
        'pruefen ob file system checked ist
        DokumemtFileSystemCheck = True
        If pUctPathDocument.Value <> "" And LanviVo.C_Optionen.GetText(pOptionenPropertyName) = "" Then
            ' Only an explicit No from the Yes/No box returns False; any other answer keeps the
            ' True set above. The same rule applies in the two branches below.
            If MsgBoxResult.No = LanviVo.C_MssgBox.ucMssgBox(pCaption &
                                                         " Achtung!!!" & vbCrLf &
                                                         "Dokumente werden in das Filesystem verschoben!" & vbCrLf &
                                                         vbCrLf &
                                                         "Sichern Sie vorher ihre Datenbank!" & vbCrLf &
                                                         "Stellen Sie sicher, dass genug Speicherplatz auf der Festplatte zur Verfügung steht!" & vbCrLf &
                                                         vbCrLf &
                                                         "Alle Dokumente werden aus der Datenbank in das Dateisystem verschoben!" & vbCrLf &
                                                         "Diese Aktion kann nicht rückgängig gemacht werden!" & vbCrLf &
                                                         "Kontaktieren Sie ihren Systemadministrator!" & vbCrLf &
                                                         vbCrLf &
                                                         "Falls der Export fehlerhaft ist, ist es möglich dass Sie Dokumente verlieren!", LanviVo.ucMssgBoxTyp.JaNein, "", "") Then
                DokumemtFileSystemCheck = False
            End If
        ElseIf pUctPathDocument.Value = "" And LanviVo.C_Optionen.GetText(pOptionenPropertyName) <> "" Then
            If MsgBoxResult.No = LanviVo.C_MssgBox.ucMssgBox(pCaption &
                                                         " Achtung!!!" & vbCrLf &
                                                         "Dokumente werden aus Filesystem in das Datenbanksystem verschoben!" & vbCrLf &
                                                         vbCrLf &
                                                         "Sichern Sie vorher ihre Datenbank!" & vbCrLf &
                                                         "Alle Dokumente werden aus der Dateisystem in das Datenbank verschoben!" & vbCrLf &
                                                         "Diese Aktion kann nicht rückgängig gemacht werden!" & vbCrLf &
                                                         "Kontaktieren Sie ihren Systemadministrator!" & vbCrLf &
                                                         vbCrLf &
                                                         "Ist es möglich dass Sie Dokumente verlieren!", LanviVo.ucMssgBoxTyp.JaNein, "", "") Then
                DokumemtFileSystemCheck = False
            End If
        ElseIf pUctPathDocument.Value <> "" And LanviVo.C_Optionen.GetText(pOptionenPropertyName) <> "" And pUctPathDocument.Value <> LanviVo.C_Optionen.GetText(pOptionenPropertyName) Then
            If MsgBoxResult.No = LanviVo.C_MssgBox.ucMssgBox(pCaption &
                                                         " Achtung!!!" & vbCrLf &
                                                         "Dokumente Pfad werden verschoben!" & vbCrLf &
                                                         vbCrLf &
                                                         "Diese Aktion ist sehr gefährlich!" & vbCrLf &
                                                         "Sie mussen manuell alle alte Datei aus Originalpfad zu Zielpfad verschoben werden!" & vbCrLf &
                                                         "Kontaktieren Sie ihren Systemadministrator!" & vbCrLf &
                                                         vbCrLf &
                                                         "Für den Fall Unvollständige Aktionsvorbereitung. Sie können wichtige Drücken Dokumente verlieren!", LanviVo.ucMssgBoxTyp.JaNein, "", "") Then
                DokumemtFileSystemCheck = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Checks only the direct children of each group control and matches them by the exact type
    ''' name "ucPathChooser"; controls nested deeper are not found. Any empty chooser makes the
    ''' result False, and an empty array returns True.
    ''' </summary>
    Private Function PathChooserRequired(pGC() As DevExpress.XtraEditors.GroupControl) As Boolean
        PathChooserRequired = True
        For i As Integer = 0 To pGC.Length - 1
            For Each ctl As Object In pGC(i).Controls
                Dim ControlName As String = ctl.GetType().Name
                ' When a chooser is empty, the path tab is selected, message FE-GL-49 with the
                ' chooser's caption is shown, and focus goes to that chooser.
                If ControlName = "ucPathChooser" AndAlso CType(ctl, ObraBex.ucPathChooser).Value = "" Then
                    xtcSetting.SelectedTabPage = xtpPath
                    LanviVo.C_MssgBox.Meldung("FE-GL-49{" & CType(ctl, ObraBex.ucPathChooser).ValueCaption & "}", LanviVo.ucMssgBoxTyp.OK_Only, "", "")
                    PathChooserRequired = False
                    CType(ctl, ObraBex.ucPathChooser).Focus()
                    ' Exit For leaves only the inner loop, so each remaining group is still
                    ' scanned. Several messages can appear, and the last empty chooser found keeps
                    ' the focus.
                    Exit For
                End If
            Next
        Next
    End Function


#Region " Form Buttons "

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        ' The handler ignores both arguments and reads the address grid's focused row, so passing
        ' Nothing resets ucPathSyncExport to the stored value. The WPV grid's path field is not
        ' reset here.
        gvSyncPath_FocusedRowChanged(Nothing, Nothing)

        bolEdit = False
        'Refresh Anzeige
        RefreshImpExp()
        RefreshMap()
        RefreshPath()
        RefreshLizenz()
        RefreshGenRechNr()

        RefreshGenVertragNr()
        RefreshGenAngebotNr()
        ' Each number range is reloaded by its key; the same routine serves all seven ranges
        ' listed.
        RefreshGenNr("AUFTRAG")
        RefreshGenNr("BELEG")
        RefreshGenNr("BM")
        RefreshGenNr("LOGBER")
        RefreshGenNr("TRANSPORT")
        RefreshGenNr("LIEFERSCHEIN")
        RefreshGenNr("ANLIEFERBESTAETIGUNG")

        RefreshAllgemein()
        RefreshAuftrag()
        RefreshLogistikJALVEVIA_Global()
        RefreshMailFehler()
        RefreshVersandModul()

        RefreshGMap()
        RefreshHab()
        RefreshBereitstellung()

        RefreshLogistikJALVEVIA()

        RefreshDBSicherung()
        RefreshAngepassteAbfragen()

        RefreshUpgrade()
        RefreshStehend()
        ucAppAussehen.RefreshUserLayout()

        ' Called last, so the button state is set after every section has been reloaded.
        EnableButtons(True)
    End Sub


    'Loeschen
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        ' Deleting works only on the two sync path tabs; on any other tab the button does nothing.
        Select Case xtcSetting.SelectedTabPage.Name
            Case xtpSyncPathAdr.Name
                ' A negative handle means no data row is focused, for example in an empty grid.
                If gvSyncPathAdr.FocusedRowHandle >= 0 Then
                    Dim strPropertename As String = gvSyncPathAdr.GetDataRow(gvSyncPathAdr.FocusedRowHandle).Item("PROPERTY_NAME").ToString
                    ' The row is removed from OPTIONEN by its property name, with single quotes
                    ' doubled for the SQL literal (O'Neil becomes O''Neil). The grid row is then
                    ' deleted locally and the list reloaded.
                    DorlaVex.C_Data.ExecuteSQL("DELETE FROM OPTIONEN WHERE  PROPERTY_NAME='" & strPropertename.Replace("'", "''") & "'")
                    gvSyncPathAdr.GetFocusedDataRow.Delete()
                    RefreshSyncAdrPath()
                End If

            Case xtpSyncPathWPV.Name
                If gvSyncPathWPV.FocusedRowHandle >= 0 Then
                    Dim strPropertename As String = gvSyncPathWPV.GetDataRow(gvSyncPathWPV.FocusedRowHandle).Item("PROPERTY_NAME").ToString
                    DorlaVex.C_Data.ExecuteSQL("DELETE FROM OPTIONEN WHERE  PROPERTY_NAME='" & strPropertename.Replace("'", "''") & "'")
                    gvSyncPathWPV.GetFocusedDataRow.Delete()
                    RefreshSyncWPVPath()
                End If

        End Select

    End Sub

#End Region

#Region " Tab Change Event "
    'Aenderungstatus initialisieren
    Public Sub xtcAdr_Click(sender As Object, e As EventArgs) Handles xtcSetting.Click
        ' An enabled save button stands for pending changes. Clicking the two sync path tabs or
        ' the licence tab then keeps the current state; any other tab calls EnableButtons(False).
        If bbiSpeichern.Enabled Then
            'Anzeige nach Enter an Tabellengrid
            Select Case xtcSetting.SelectedTabPage.Name
                Case xtpSyncPathAdr.Name,
                     xtpSyncPathWPV.Name,
                     xtpLicence.Name
                Case Else
                    EnableButtons(False)
            End Select
        Else
            EnableButtons(True)
        End If
    End Sub

    'Aenderungstatus initialisieren
    Public Sub xtcBRIRIVO_Click(sender As Object, e As EventArgs) Handles xtcBRIRIVO.Click
        ' This tab control only ever re-enables, and only when the save button is off.
        If Not bbiSpeichern.Enabled Then
            EnableButtons(True)
        End If
    End Sub

#End Region

#Region " Path Chasser "

    Private Sub gvSyncPath_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvSyncPathAdr.BeforeLeaveRow, gvSyncPathWPV.BeforeLeaveRow
        ' Leaving a row is allowed only while bbiClose is enabled, which stops the user from
        ' switching path rows in the middle of an edit.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gvSyncPath_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvSyncPathAdr.FocusedRowChanged
        ' The row is fetched before the handle is checked, but it is only used in the branch where
        ' the handle is not negative.
        Dim r As DataRow = gvSyncPathAdr.GetDataRow(gvSyncPathAdr.FocusedRowHandle)
        If gvSyncPathAdr.FocusedRowHandle < 0 Then
            ucPathSyncExport.Value = ""
        Else
            ucPathSyncExport.Value = r.Item("TEXT_VALUE").ToString
        End If
        r = Nothing
        EnableButtons(True)
    End Sub

    Private Sub gvSyncPathWPV_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvSyncPathWPV.FocusedRowChanged
        ' Same as the address grid, but it fills ucPathSyncWPVexp from the WPV grid.
        Dim r As DataRow = gvSyncPathWPV.GetDataRow(gvSyncPathWPV.FocusedRowHandle)
        If gvSyncPathWPV.FocusedRowHandle < 0 Then
            ucPathSyncWPVexp.Value = ""
        Else
            ucPathSyncWPVexp.Value = r.Item("TEXT_VALUE").ToString
        End If
        r = Nothing
        EnableButtons(True)
    End Sub

    Private Sub gvSyncPath_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvSyncPathAdr.PopupMenuShowing, gvSyncPathWPV.PopupMenuShowing
        ' Hides every item in the footer summary menu and in the column header menu; other menu
        ' types are shown unchanged.
        Select Case e.MenuType
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Summary
                Dim G As DevExpress.XtraGrid.Menu.GridViewFooterMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewFooterMenu)
                For i As Integer = 0 To G.Items.Count - 1
                    G.Items(i).Visible = False
                Next

            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column
                Dim G As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
                For i As Integer = 0 To G.Items.Count - 1
                    G.Items(i).Visible = False
                Next
        End Select
    End Sub

#Region " File PATH "
    Private Sub sbQGISPath_Click(sender As Object, e As EventArgs) Handles sbQGISPath.Click

        ' Only .qgs files are offered. The file name is cleared so no previous choice is
        ' preselected, and the title comes from localization key IN-GL-28.
        ofdGgis.Filter = "QGIS Project|*.qgs"
        ofdGgis.Title = MidetorLocCore.C_Loc.MeldungText("IN-GL-28")
        ofdGgis.FileName = ""

        If ofdGgis.ShowDialog = DialogResult.OK Then

            ' The path is taken only on OK; cancelling keeps the existing value.
            uctGISPath.Value = ofdGgis.FileName

        End If

    End Sub

#End Region

#End Region

#Region "Lizenz"

    Private Sub bbiLizenz_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLizenz.ItemClick
        '# Lizenz:
        'Parameters

        If glServiceName = "" Then
            ' Defaults come from the company labels when no service name exists yet. Name and
            ' street use each label's Text, while PLZ comes from the street label's Tag and Ort
            ' from the PLZ/Ort label's Tag.
            glServiceName = lcFirma_Name.Text
            glServiceStrasse = lcFirma_Strasse.Text
            glServicePLZ = lcFirma_Strasse.Tag
            glServiceORT = lcFirma_PLZORT.Tag
        End If

        ' Only a True result continues; the request below reads the service values back from these
        ' globals.
        If F_LizenzFirma.Run(glServiceName, glServiceStrasse, glServicePLZ, glServiceORT, glBemerkung) Then
            Dim strZuFerid As String = ""
            ' The server generates a new GUID, which becomes the licence key and the first entry
            ' of the request array.
            strZuFerid = DorlaVex.C_Data.Table(
                    "SELECT NEWID()"
                    ).Rows(0)(0).ToString

            Dim arrLicence() As String = {strZuFerid,
                                          glServiceName,
                                          glServiceStrasse,
                                          glServicePLZ,
                                          glServiceORT,
                                          glBemerkung}
            Dim strError As String = ""

            ' Loops until the web request succeeds. Cancelling the login, or any error other than
            ' 001 or 002, leaves the sub with nothing written. Errors 001 and 002 show the login
            ' again.
            Do
                If F_LoginService.Run(glServiceUser, glServicePassword) Then
                    If CalneRio.C_WebService.LizenzAnfordern(glServiceUser, glServicePassword, arrLicence, strError) Then
                        Exit Do
                    Else
                        If strError = "001" Or strError = "002" Then

                        Else
                            Exit Sub
                        End If
                    End If
                Else
                    Exit Sub
                End If
            Loop


            'Success Funktion Lizenz anforerdern
            '===================================
            lcFirma_KEY.Text = strZuFerid

            '# Lizenz DB updaten
            Dim TableLizenz As DataTable = DorlaVex.C_Data.Table(
                    "SELECT ID FROM LIZENZ_KEY"
                    )

            ' Reduces LIZENZ_KEY to exactly one row. With no rows, a row is inserted with NEWID()
            ' and name 'a'. With one row, only DATUM_ANDERUNG is updated. With more, every row
            ' except the first returned ID is deleted. The update below has no WHERE clause and
            ' relies on this single row.
            If TableLizenz.Rows.Count = 0 Then

                DorlaVex.C_Data.ExecuteSQL(
                    "INSERT INTO LIZENZ_KEY (LIZENZ_KEY,FIRMA_NAME)" &
                    " SELECT NEWID(),'a'"
                    )

            ElseIf TableLizenz.Rows.Count = 1 Then

                DorlaVex.C_Data.ExecuteSQL(
                    "UPDATE LIZENZ_KEY SET DATUM_ANDERUNG = GETDATE()"
                    )
            Else

                DorlaVex.C_Data.ExecuteSQL(
                        "DELETE FROM LIZENZ_KEY WHERE ID <> " & TableLizenz.Rows(0).Item("ID")
                        )

                DorlaVex.C_Data.ExecuteSQL(
                    "UPDATE LIZENZ_KEY SET DATUM_ANDERUNG = GETDATE()"
                    )
            End If

            ' Copies of the globals are passed to Lizenz_Crypt, and the update writes these copies
            ' rather than the globals.
            Dim strfirma As String = glServiceName
            Dim strStra As String = glServiceStrasse
            Dim strPLZ As String = glServicePLZ
            Dim strOrt As String = glServiceORT

            LanviVo.C_Licence.Lizenz_Crypt(lcFirma_KEY.Text, strfirma, strStra, strPLZ, strOrt)

            ' The key is the GUID string and is not quote-escaped; the four address values have
            ' their single quotes doubled.
            DorlaVex.C_Data.ExecuteSQL(
            "UPDATE LIZENZ_KEY SET LIZENZ_KEY = '" & lcFirma_KEY.Text & "'," &
                                "FIRMA_NAME = '" & strfirma.Replace("'", "''") & "'," &
                                "FIRMA_STRASSE = '" & strStra.Replace("'", "''") & "'," &
                                "FIRMA_PLZ = '" & strPLZ.Replace("'", "''") & "'," &
                                "FIRMA_ORT = '" & strOrt.Replace("'", "''") & "'"
            )

            TableLizenz = Nothing
            RefreshLizenz()

            EnableButtons(True)

        End If
    End Sub

    Private Sub bbiLizenzModule_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLizenzModule.ItemClick

        ' Module keys can be requested only when a BASIS module with a count above zero exists;
        ' otherwise message FE-GL-68 is shown.
        Dim TableBasis As DataTable = DorlaVex.C_Data.Table(
            "SELECT ID FROM LIZENZ_MODULE WHERE MODULE = 'BASIS' AND ANZAHL > 0")

        If TableBasis.Rows.Count = 0 Then
            LanviVo.C_MssgBox.Meldung("FE-GL-68{1}", LanviVo.ucMssgBoxTyp.OK_Only, "", "")
            Exit Sub
        End If

        ' The login is asked for only when no service user is cached yet; later requests reuse the
        ' stored credentials.
        If glServiceUser = "" Then
            If Not F_LoginService.Run(glServiceUser, glServicePassword) Then
                Exit Sub
            End If
        End If

        Dim Tab As DataTable = DorlaVex.C_Data.Table("SELECT ID,MODULE,ANZAHL,DATUM_ANDERUNG FROM LIZENZ_MODULE")

        Dim arrAnMod As New ArrayList
        For i As Integer = 0 To Tab.Rows.Count - 1
            ' For each module, a key is computed from the company key, module name and count. Each
            ' entry holds ID, MODULE, ANZAHL, key, DATUM_ANDERUNG; indexes 0 and 3 are read back
            ' after the request.
            Dim strKey As String = LanviVo.C_Licence.Lizenz_Modul_Crypt(
                lcFirma_KEY.Text,
                Tab.Rows(i).Item("MODULE"),
                Tab.Rows(i).Item("ANZAHL"))
            arrAnMod.Add({
                Tab.Rows(i).Item("ID"),
                Tab.Rows(i).Item("MODULE"),
                Tab.Rows(i).Item("ANZAHL"),
                strKey,
                Tab.Rows(i).Item("DATUM_ANDERUNG")})
        Next

        ' The flag starts False, so the If below always calls ModuleAnfordern.
        Dim blnSucces As Boolean = False

        If Not blnSucces Then
            blnSucces = CalneRio.C_WebService.ModuleAnfordern(glServiceUser, glServicePassword, lcFirma_KEY.Text, arrAnMod)
        End If

        If blnSucces Then

            ' After success, element 3 of each entry, as it stands after the call, is written as
            ' MODULE_KEY to the row with that entry's ID.
            For i As Integer = 0 To arrAnMod.Count - 1
                DorlaVex.C_Data.ExecuteSQL(
                    "UPDATE LIZENZ_MODULE SET MODULE_KEY = '" & Replace(CStr(arrAnMod(i)(3)), "'", "''") & "'," &
                    "DATUM_ANDERUNG = GETDATE() WHERE ID = " & arrAnMod(i)(0))
            Next

            RefreshLizenz()
            LanviVo.C_SharedData.LizenzFill()
        End If
        Tab = Nothing
        Exit Sub

    End Sub

    Private Sub gcLicence_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles gcLicence.EditorKeyDown
        ' Enter or Tab with no modifier key closes the active cell editor, so the typed value is
        ' committed to the row.
        If e.Modifiers = 0 And (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab) Then
            gcLicence.FocusedView.CloseEditor()
        End If
    End Sub

    Private Sub RepositoryItemSpinEdit1_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles RepositoryItemSpinEdit1.EditValueChanging
        ' An empty value stores DBNull and anything else goes through CInt ("5" becomes 5). The
        ' value is written to the first selected row of gvLicence.
        If e.NewValue = "" Then
            gvLicence.GetRow(gvLicence.GetSelectedRows(0))("ANZAHL") = DBNull.Value
        Else
            gvLicence.GetRow(gvLicence.GetSelectedRows(0))("ANZAHL") = CInt(e.NewValue)
        End If
    End Sub

#End Region

End Class
