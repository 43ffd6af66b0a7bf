' Saves the user record when Save is clicked, in three phases: validation, then the database
' writes, then a return to view mode. Each validation step can end the handler before anything is
' written. A new user row is inserted only after every check has passed. One large UPDATE then
' writes the USERS row, followed by the ACL links, the module rights, the TAPI, calendar and email
' settings. The method relies on pIdUsers, bolChange and the tree and tab controls that Run and
' Load_RW prepared, and it ends by reloading them so the form shows what was stored.
Imports DorlaVex.C_Data, LanviVo.C_Layout, LanviVo.C_Rights
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraTreeList
Imports LanviVo
Imports WfpLocCore
Imports LanreTo
Imports DorlaVex
Imports MsgBox = LanviVo.C_MssgBox
Imports CalbeTra

Partial Public Class F_BenutzerN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	''' <summary>
	''' bolChange is set to True once the insert or update begins. Run returns it to the caller
	''' after the dialog closes.
	''' </summary>
	Private Sub bbiSpeichern_ItemClick(sender As Object, e As EventArgs) Handles bbiSpeichern.ItemClick
        ' Before each group's required-field check, the tab holding that group is selected. The
        ' original tab is restored only if every check passes. On a failure the tab showing the
        ' missing field stays selected.
        Dim x As XtraTabPage = Me.xtcBenutzer.SelectedTabPage
        Me.xtcBenutzer.SelectedTabPage = Me.xtpBenutzer
        If RequiredCheckDX("",gcTv) = False Then Exit Sub
        If Not RequiredCheckDX("",gcBenutzer) Then Exit Sub
        ' The email group check also receives the email settings page as an extra argument, unlike
        ' the other checks.
        If Not RequiredCheckDX("",gcEmail,True,Me.xtpEmailEinstelungen) Then Exit Sub
        Me.xtcBenutzer.SelectedTabPage = Me.xtpPfadangaben
        If Not RequiredCheckDX("",gcJALVEVIA) Then Exit Sub
        If Not RequiredCheckDX("",gcMobilNG) Then Exit Sub
        Me.xtcBenutzer.SelectedTabPage = x

        ' This is captured before the insert below, because the insert assigns pIdUsers and would
        ' hide that the user is new.
        Dim bolNewUserInsert As Boolean = Me.pIdUsers = 0
        'Prüfung Anzahl lizensierter  Benutzer
        Dim iAnz As Integer = 0
        ' The leading 0 keeps the literal numeric. For example, with pIdUsers 42 the clause
        ' becomes "AND ID <> 042", which SQL reads as 42.
        Dim sWeiter As String = " AND ID <> 0" & Me.pIdUsers
        ' Counts the other active users that have a TAPI line. The user being edited is excluded
        ' from the count, and a new user is not yet in the table.
        iAnz = CInt(Table(" SELECT COUNT(ID) FROM USERS WHERE TAPI_LEITUNG IS NOT NULL AND ISNULL(UNZULASSIG,0) =0 " & If(Me.pIdUsers <> 0,sWeiter,"")).Rows(0)(0))
        ' The TAPI license limit is checked only when a line is assigned. For example, with a
        ' license of 5 and iAnz 5, the sum 5 + 1 > 5 rejects the save.
        If Me.uchLeitung.Value <> "" Then
            ' Index 0 stores UNZULASSIG = 0 in the update below. In that case the limit is checked
            ' only when the stored row still has UNZULASSIG = 1, that is, when a deactivated user
            ' is being reactivated.
            If Me.rgAktDeakt.SelectedIndex = 0 Then
                If Table("SELECT COUNT(ID) FROM USERS WHERE ID =0" & Me.pIdUsers & " AND UNZULASSIG =1").Rows(0)(0) > 0 Then
                    If iAnz + 1 > CInt(Lizenz("TAPI")) Then
                        MsgBox.Meldung("FE-GL-29{" & vbNewLine & "}{" & LizenzCap("TAPI") & "}{" & CStr(Lizenz("TAPI")) & "}")
                        Exit Sub
                    End If
                End If
            Else
                ' With index 1 selected, the same limit check runs unconditionally.
                If iAnz + 1 > CInt(Lizenz("TAPI")) Then
                    MsgBox.Meldung("FE-GL-29{" & vbNewLine & "}{" & LizenzCap("TAPI") & "}{" & CStr(Lizenz("TAPI")) & "}")
                    Exit Sub
                End If
            End If
        End If

        ' The short name must be unique among all other users. Quotes are doubled so that a name
        ' containing an apostrophe still forms a valid literal.
        If Table("SELECT ID FROM USERS WHERE KURZ = '" & Me.uctKurz.Value.Replace("'","''") & "'" & If(Me.pIdUsers <> 0,(" AND ID <> " & Me.pIdUsers),"")).Rows.Count <> 0 Then
            MsgBox.Meldung("FE-GL-06")
            Me.uctKurz.Focus()
            Exit Sub
        End If

        ' Validation runs only for a non-empty address. On failure, w receives text that is
        ' inserted into the message. On success, the field is replaced by its normalized form, and
        ' that form is what the update stores.
        If Me.uctEmail.Value <> "" Then
            Dim w As String = ""
            If C_MailChecking.CheckEmailAddres(Me.uctEmail.Value, w) = False Then
                MsgBox.Meldung("FE-AD-04{" & w & "}")
                Me.uctEmail.Focus()
                Exit Sub
            Else
                Me.uctEmail.Value = C_MailChecking.ValidEmailAddress(Me.uctEmail.Value)
            End If
        End If

        ' A non-empty app user name must not belong to any other user.
        If Me.uctAppUserName.Value <> "" Then
            If Table("SELECT ID FROM USERS WHERE APP_USERNAME = '" & Replace(Me.uctAppUserName.Value,"'","''") & "'" & If(Me.pIdUsers <> 0,(" AND ID <> " & Me.pIdUsers),"")).Rows.Count <> 0 Then
                MsgBox.Meldung("FE-SD-01{" & Me.uctAppUserName.ValueCaption & "}")
                Me.uctAppUserName.Focus()
                Exit Sub
            End If
        End If

        ' The strength rule applies only when a new app password is entered. An empty field is
        ' stored as NULL below.
        If Me.uctAppUserPsw.Value <> "" Then
            If C_Password.CheckPasswordStrength(Me.uctAppUserPsw.Value) = False Then
                Me.uctAppUserPsw.Focus()
                Exit Sub
            End If
        End If

        If NL_WebFirmaCheck() = False Then
            Me.ucnNL_WebFirmaID.Focus()
            Exit Sub
        End If

        ' The stored procedure creates the row from the short name and central ACL and returns the
        ' new ID in the first cell. The mail and appearance controls receive that ID so their
        ' later SaveData calls write to this user.
        If bolNewUserInsert Then
            Me.pIdUsers = CInt(Table("wfp_USERS_INS",{ParBindNVarCh("pKURZ",50,Me.uctKurz.Value),ParBindInt32("pID_ACL_ZENTRALE",Me.uchACL.ValueID)}).Rows(0)(0))
            Me.ucMailUser.ID_User = Me.pIdUsers
            Me.ucAppAussehen.SetUserID() = Me.pIdUsers
        End If
        bolChange = True

        ' The default is 90 seconds, used when the interval editor is empty. Otherwise the
        ' TimeSpan is converted to whole seconds, so 2 minutes becomes 120.
        Dim iAutoRefreshDataInterval As Integer = 30 * 3
        If Me.tseAutoRefreshDataInterval.EditValue IsNot Nothing Then iAutoRefreshDataInterval = CInt(CType(Me.tseAutoRefreshDataInterval.EditValue, TimeSpan).TotalSeconds)
        ' One statement writes all columns. Checked property items become 1 and unchecked items 0.
        ' Empty text fields become NULL. Interval fields left empty or set to "0" also become
        ' NULL. The app and BEV passwords are encrypted through C_Password before they are
        ' written. The logo travels as the binary parameter @FOTO rather than as inline text.
        ExecuteSQL("UPDATE USERS SET " &
                    " KURZ = '" & Me.uctKurz.Value.Replace("'","''") & "'," &
                    " UNZULASSIG = " & If(Me.rgAktDeakt.SelectedIndex = 1, "1", "0") & "," &
                    " GLOBAL_MODEL = " & If(Me.clbcProperty.Items.Item("GLOBAL_MODEL").CheckState = CheckState.Checked, "1", "0") & "," &
                    " MANUELLE_RECHNUNGSSPEREE = " & If(Me.clbcProperty.Items.Item("MANUELLE_RECHNUNGSSPEREE").CheckState = CheckState.Checked, "1", "0") & "," &
                    " HAB_SERIENANDERUNG = " & If(Me.clbcProperty.Items.Item("HAB_SERIENANDERUNG").CheckState = CheckState.Checked, "1", "0") & "," &
                    " SUBLEVELS_MODELL = " & If(Me.clbcProperty.Items.Item("SUBLEVELS_MODELL").CheckState = CheckState.Checked, "1", "0") & "," &
                    "AUFTRAGSSTAMMFILTER= " & If(Me.clbcProperty.Items.Item("AUFTRAGSSTAMMFILTER").CheckState = CheckState.Checked, "1", "0") & "," &
                    "FILTERSPERREN= " & If(Me.clbcProperty.Items.Item("FILTERSPERREN").CheckState = CheckState.Checked, "1", "0") & "," &
                    "VERSCHIEBEN_ACL= " & If(Me.clbcProperty.Items.Item("VERSCHIEBEN_ACL").CheckState = CheckState.Checked, "1", "0") & "," &
                    "REPORT_EDIT= " & If(Me.clbcProperty.Items.Item("REPORT_EDIT").CheckState = CheckState.Checked, "1", "0") & "," &
                    "CUSTOM_NODE_EDIT= " & If(Me.clbcProperty.Items.Item("CUSTOM_NODE_EDIT").CheckState = CheckState.Checked, "1", "0") & "," &
                    "KOMBI_MODEL= " & If(Me.clbcProperty.Items.Item("KOMBI_MODEL").CheckState = CheckState.Checked, "1", "0") & "," &
                    "PREISE_EDIT= " & If(Me.clbcProperty.Items.Item("PREISE_EDIT").CheckState = CheckState.Checked, "1", "0") & "," &
                    "VERSANDPROFIL= " & If(Me.clbcProperty.Items.Item("VERSANDPROFIL").CheckState = CheckState.Checked, "1", "0") & "," &
                    "HAB_PREIS_VON_VETRAG= " & If(Me.clbcProperty.Items.Item("HAB_PREIS_VON_VETRAG").CheckState = CheckState.Checked, "1", "0") & "," &
                    "RAHMENVERTRAG= " & If(Me.clbcProperty.Items.Item("RAHMENVERTRAG").CheckState = CheckState.Checked, "1", "0") & "," &
                    "ZUABSCHLAGE= " & If(Me.clbcProperty.Items.Item("ZUABSCHLAGE").CheckState = CheckState.Checked, "1", "0") & "," &
                    " SPALTEN_BESCHREIBUNG = " & If(Me.clbcProperty.Items.Item("SPALTEN_BESCHREIBUNG").CheckState = CheckState.Checked, "1", "0") & "," &
                    " AUSGANGSRECHNUNG_DEAKTIVE = " & If(Me.clbcProperty.Items.Item("AUSGANGSRECHNUNG_DEAKTIVE").CheckState = CheckState.Checked, "1", "0") & "," &
                    " ID_ACL_ZENTRALE = " & Me.uchACL.ValueID & "," &
                    " ID_USERS_VERTRETER = " &
                        If(Me.uchVertreter.ValueID <> "", Me.uchVertreter.ValueID, "NULL") & "," &
                    " ID_ADR_ANSPRECH = " &
                        If(Me.uchAnsprechPartner.ValueID <> "", Me.uchAnsprechPartner.ValueID, "NULL") & "," &
                    " ID_T_MRNG_ROLES = " &
                        If(Me.uchMRGNRoles.ValueID <> "", Me.uchMRGNRoles.ValueID, "NULL") & "," &
                    " MRNG_LAST_HAB_NR = " &
                        If(Me.uctMRGNLatHabNr.Value <> "", "'" & Replace(Me.uctMRGNLatHabNr.Value,"'","''") & "'", "NULL") & "," &
                    " USERS.VERTRETER_VON = " & If(Me.ucdVon.Value <> "", c_format.TransDate_toSQL(Me.ucdVon.Value), "NULL") & "," &
                    " USERS.VERTRETER_BIS = " & If(Me.ucdBis.Value <> "", c_format.TransDate_toSQL(Me.ucdBis.Value), "NULL") & "," &
                    " LANG = " & If(Me.uctLang.Value <> "", "'" & Me.uctLang.Value.Replace("'","''") & "'", "NULL") & "," &
                    " EMAIL = " & If(Me.uctEmail.Value <> "", "'" & Me.uctEmail.Value.Replace("'","''") & "'", "NULL") & "," &
                    " LANGUAGE = " & If(Me.uchLanguage.ValueID <> "", "'" & Me.uchLanguage.Value.Replace("'","''") & "'", "NULL") & "," &
                    " LANGUAGE_CULTURE = " & If(Me.uchCultureName.ValueID <> "", "'" & Me.uchCultureName.Value.Replace("'","''") & "'", "NULL") & "," &
                    " INIT_MODULE = " & If(Me.uchStartModul.Value <> "", "'" & Replace(Me.uchStartModul.ValueID,"'","''") & "'", "NULL") & "," &
                    "DATUM_ANDERUNG = " & c_format.TransDate_toSQL("") & "," &
                    "APP_USERNAME = " & If(Me.uctAppUserName.Value <> "", "'" & Replace(Me.uctAppUserName.Value,"'","''") & "'", "NULL") & "," &
                    "APP_PASSWORD = " & If(Me.uctAppUserPsw.Value <> "", "'" & C_Password.PasswordEncryptSet(Me.uctAppUserPsw.Value,"<ENCRYPTION_PASSPHRASE>","<ENCRYPTION_VECTOR>") & "'", "NULL") & "," &
                    "APP_BEMERKUNG = " & If(Me.ucrAppBemerkung.Value <> "", "'" & Replace(Me.ucrAppBemerkung.Value,"'","''") & "'", "NULL") & "," &
                    "BEV_PASSWORD = " & If(Me.uctBEVPassword.Value <> "", "'" & C_Password.PasswordEncryptSet(Me.uctBEVPassword.Value,"<ENCRYPTION_PASSPHRASE>","<ENCRYPTION_VECTOR>") & "'", "NULL") & "," &
                    "BEV_CERTIFIC_PATH = " & If(Me.uctBEVCertificate.Value <> "", "'" & Me.uctBEVCertificate.Value.Replace("'","''") & "'", "NULL") & "," &
                    "NL_PASSWORT = " & If(Me.uctNL_Psw.Value <> "", "'" & Me.uctNL_Psw.Value.Replace("'","''") & "'", "NULL") & "," &
                    "NL_BENUTZERNAME = " & If(Me.uctNL_Username.Value <> "", "'" & Me.uctNL_Username.Value.Replace("'","''") & "'", "NULL") & "," &
                    "NL_WEBFIRMA_ID = " & If(Me.ucnNL_WebFirmaID.Value <> "", "'" & Replace(Me.ucnNL_WebFirmaID.Value,"'","''") & "'", "NULL") & "," &
                    "PFAD_ELDAT = " & If(Me.ucpcELDAT.Value <> "", "'" & Me.ucpcELDAT.Value.Replace("'","''") & "'", "NULL") & "," &
                    "PFAD_JALVEVIA = " & If(Me.ucpcJALVEVIA.Value <> "", "'" & Me.ucpcJALVEVIA.Value.Replace("'","''") & "'", "NULL") & "," &
                    "PFAD_MOBILNG = " & If(Me.ucpcMobilNG.Value <> "", "'" & Me.ucpcMobilNG.Value.Replace("'","''") & "'", "NULL") & "," &
                    "PFAD_WFP = " & If(Me.ucpcWinfortpro.Value <> "", "'" & Me.ucpcWinfortpro.Value.Replace("'","''") & "'", "NULL") & "," &
                    "PFAD_MOBIL = " & If(Me.ucpcMobil.Value <> "", "'" & Me.ucpcMobil.Value.Replace("'","''") & "'", "NULL") & "," &
                    "PFAD_ELDAT_SMART = " & If(Me.ucpcEldatSmart.Value <> "", "'" & Me.ucpcEldatSmart.Value.Replace("'","''") & "'", "NULL") & "," &
                    "PFAD_VERTRAG = " & If(Me.ucpcVertrag.Value <> "", "'" & Me.ucpcVertrag.Value.Replace("'","''") & "'", "NULL") & "," &
                    "PFAD_STEH = " & If(Me.ucpcSteh.Value <> "", "'" & Me.ucpcSteh.Value.Replace("'","''") & "'", "NULL") & "," &
                    "PFAD_STEH_STAMMDATEN = " & If(Me.ucpcStehStammdaten.Value <> "", "'" & Me.ucpcStehStammdaten.Value.Replace("'","''") & "'", "NULL") & "," &
                    "AUTOMAT_ELDAT = " & If(Me.uccELDAT.ValueChecked = True,1,0) & "," &
                    "AUTOMAT_JALVEVIA = " & If(Me.uccJALVEVIA.ValueChecked = True,1,0) & "," &
                    "AUTOMAT_MOBILNG = " & If(Me.uccMobilNG.ValueChecked = True,1,0) & "," &
                    "AUTOMAT_STEH = " & If(Me.uccSteh.ValueChecked = True,1,0) & "," &
                    "AUTO_MODUS_IMP_JALVEVIA = " & If(Me.uchModus_JALVEVIA.ValueID <> "", Me.uchModus_JALVEVIA.ValueID, "NULL") & "," &
                    "AUTO_INTERVAL_IMP_JALVEVIA = " & If(Not (Me.ucnAutomatischInterval_JALVEVIA.Value = "" Or Me.ucnAutomatischInterval_JALVEVIA.Value = "0"),  Me.ucnAutomatischInterval_JALVEVIA.Value, "NULL") & "," &
                    "AUTO_INTERVAL_IMP_MOBILNG = " & If(Not (Me.ucnAutomatischInterval_MobilNG.Value = "" Or Me.ucnAutomatischInterval_MobilNG.Value = "0"),  Me.ucnAutomatischInterval_MobilNG.Value, "NULL") & "," &
                    "AUTO_INTERVAL_IMP_STEH = " & If(Not (Me.ucnAutomatischInterval_Steh.Value = "" Or Me.ucnAutomatischInterval_Steh.Value = "0"),  Me.ucnAutomatischInterval_Steh.Value, "NULL") & "," &
                    "AUTO_INTERVAL_IMP_STEH_STAMMDATEN = " & If(Not (Me.ucnAutomatischInterval_StehStammdaten.Value = "" Or Me.ucnAutomatischInterval_StehStammdaten.Value = "0"),  Me.ucnAutomatischInterval_StehStammdaten.Value, "NULL") & "," &
                    "AUTOMAT_WFP = " & If(Me.uccWinfortpro.ValueChecked = True,1,0) & "" &
                    ", AUTO_REFRESH = " & If(Me.uccAutoRefreshDataEnabled.ValueChecked = True,1,0) &
                    ", AUTO_REFRESH_INTERVAL_SEC = " & iAutoRefreshDataInterval &
                    ", FOTO = @FOTO" &
                    " WHERE USERS.ID = " & Me.pIdUsers,ParBindVarBinary("@FOTO",Me.peLogo.EditValue))
        ' When the edited user is the logged-in user, the chosen language and culture are applied
        ' immediately.
        Call Me.ucAppAussehen.SaveData()
        If Me.pIdUsers = ID_User Then
            SetLanguage(Me.uchLanguage.Value,Me.uchCultureName.Value)
        End If

        'Benutzer
        Me.tlModule.CloseEditor()
        ' tlModule's editor is closed first, so an open cell edit is posted before SaveRW reads
        ' the nodes. The list then holds each existing link as {link ID, ACL ID}. Only links to
        ' ACLs with UNZULASSIG = 0 are loaded.
        Dim arBenutzerAclAlt As New ArrayList
        Dim x1 As DataTable = Table("SELECT TSP_USERS_ACL.ID,TSP_USERS_ACL.ID_ACL FROM TSP_USERS_ACL INNER JOIN ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL AND ACL.UNZULASSIG = 0 WHERE TSP_USERS_ACL.ID_USERS = " & Me.pIdUsers)
        For i As Integer = 0 To x1.Rows.Count - 1
            arBenutzerAclAlt.Add(New Object() {x1.Rows(i)(0),x1.Rows(i)(1)})
        Next
        x1 = Nothing

        ' SaveAcl works from the ACL tree and this list. Every entry still in the list after it
        ' returns is deleted by link ID in the loop below. Links to deactivated ACLs were never
        ' loaded, so they are left untouched.
        SaveAcl(Me.tlACL.Nodes,arBenutzerAclAlt) 'Die aktuellen Benutzer-ACL-Felder upgraden und einen Array aufbauen, da alle bestehenden gelöscht werden,soll löschen zugeteilt sind
        For i As Integer = 0 To arBenutzerAclAlt.Count - 1
            ExecuteSQL("DELETE FROM TSP_USERS_ACL WHERE ID = " & arBenutzerAclAlt(i)(0))
        Next

        SaveRW(Me.tlModule.Nodes)

        ' The TAPI line, dial prefix and register-on-start flag are written as column/value pairs
        ' for this user's row.
        ExecuteFormatSQL(
                        "USERS",
                        "ID",Me.pIdUsers,
                        {{"TAPI_LEITUNG", Me.uchLeitung.Value},
                        {"TAPI_AMTSVORWAHL", Me.ucnAmtsVorwahl},
                        {"TAPI_LINE_REGISTER_WITH_START", Me.uccLeitungRegistrierenStartApp}})

        'Kalenderoption
        If Me.xtpScheduler.Tag = True Then
            ' Calendar settings are written only when xtpScheduler.Tag is True. Run sets it to
            ' False on entry. Sync order index 1 stores "EXP", and any other index stores "IMP".
            ExecuteFormatSQL(
                            "USERS",
                            "ID",Me.pIdUsers,
                            {{"KALENDAR_SYNC_ORDER", If(Me.rgSyncOrder.SelectedIndex <> 1,"IMP","EXP")},
                            {"KALENDAR_REMINDER_START", If(Me.uccReminder.ValueChecked = True,1,0)},
                            {"KALENDAR_PATH", Me.uchKalendarPath.Value}})
        End If

        'Email
        Call Me.ucMailUser.SaveData()
        ' The Outlook flag and account are saved on this user's EINST_EMAIL row. The account
        ' becomes NULL when the field is empty.
        ExecuteSQL("UPDATE EINST_EMAIL SET USE_OUTLOOK=" & If(Me.uccMailOutlook.ValueChecked = False,"0","1") & " ,OUTLOOK_ACCOUNT =" & If(Me.uctMailOutlook.Value <> "", "'" & Me.uctMailOutlook.Value.Replace("'","''") & "'","NULL") & " WHERE ID_USERS=0" & Me.pIdUsers)

        ' A user without a login password gets the password dialog. If that dialog returns False,
        ' the handler ends here. The data written above stays saved, but the switch to view mode
        ' and the reloads below are skipped.
        If Table(" SELECT ID FROM USERS WHERE USERS.ID=" & Me.pIdUsers & " AND USERS.PASSWORD IS NULL ").Rows.Count > 0 Then
            If (New F_LoginPassword).Run(Me.pIdUsers) = False Then
                Exit Sub
            End If
        End If

        ' For the logged-in user only, an empty email field is filled from the mail control's
        ' address when it uses system credentials.
        If Me.pIdUsers = ID_User Then
            If Me.uctEmail.Value = "" AndAlso Me.ucMailUser.UseSystemCredetntials = True AndAlso Me.ucMailUser.UserEmail <> "" Then
                ExecuteSQL("UPDATE USERS SET EMAIL =" & If(Me.ucMailUser.UserEmail <> "", "'" & Me.ucMailUser.UserEmail.Replace("'","''") & "'","NULL") & " WHERE ID=0" & Me.pIdUsers)
            End If
        End If
        ' These steps leave edit mode, which disables Save so FormClosing allows the dialog to
        ' close. They reload the user, rights and ACL trees from the database, and then reload the
        ' global app settings so the changes take effect.
        IsNodeReadOnly("")
        IsNodeVisible("")
        EnableButtons(True)
        RefreshBenutzer()
        Call Load_RW()
        Call Load_tlacl()
        'Global App-Einstellungen neu laden
        Call C_AppSettings.LoadSettings(True)
    End Sub 'bbiSpeichern_ItemClick

End Class 'F_Benutzern
