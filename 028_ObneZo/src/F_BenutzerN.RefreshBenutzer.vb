' Loads one user's settings, the user whose ID is held in pIdUsers, into the controls of the user
' edit form. ValueData binds the lookup editors to the queries that supply their choices.
' RefreshBenutzer runs a single joined query and copies each column into its control, and
' RefreshTapi reads the telephony columns with a separate query. StartModul_ValueDataSource_SQL
' turns the navigation tree into a literal SQL list. It is used both as the start-module lookup
' source and to turn a stored INIT_MODULE key back into its caption.
Imports System.Transactions
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports WfpAI.ChatWindow
Imports LanviVo.C_Comm
Imports CalbeTra
Imports JalviVia.C_DxGl
Imports ValvaLia
Imports ObraBex
Imports DorlaVex.C_Data
Imports DorlaVex.C_DbCrt
Imports LanreTo.C_Password
Imports CalneRio.C_Activity
Imports CalneRio.C_Application
Imports CalneRio.C_FormNav.C_GridFormNav
Imports CalneRio.C_Uni
Imports JaldeRio.C_Password
Imports JaldeRio.C_Values


Partial Public Class F_BenutzerN
    Inherits RibbonForm

    ''' <summary>
    ''' The derived table KOPF (SELECT pIdUsers AS ID) is LEFT JOINed to USERS, so the query returns
    ''' at least one row even when no USERS row matches, for example when pIdUsers is 0. Rows(0)
    ''' therefore exists, and in that case every USERS column comes back as DBNull.
    ''' </summary>
    Private Sub RefreshBenutzer()
        Dim mySQL As String
        ' ISNULL gives most permission flags a default of 0, but PREISE_EDIT, VERSANDPROFIL and
        ' HAB_PREIS_VON_VETRAG default to 1, so a NULL stored there shows as checked. Each
        ' IST_*_FTP column is the EINST_FTP ID, or 0, so it is nonzero only when an EINST_FTP row
        ' exists for this user with that PROPERTY_NAME and not marked UNZULASSIG.
        mySQL = " Select  USERS.ID," &
                "  USERSVERTRETER.ID As IDVERTRETER," &
                "  USERS.KURZ,USERS.LANG," &
                "  USERSVERTRETER.KURZ As NAMEVERTRETER," &
                "  USERS.DATUM_ANDERUNG," &
                "  USERS.ANGELT_AM," &
                "  USERS.LANG," &
                "  USERS.EMAIL," &
                "  USERSVERTRETER.LANG As LONGNAMEVERTRETER," &
                "  USERS.VERTRETER_VON," &
                "  USERS.VERTRETER_BIS," &
                "  USERS.ID_ADR_ANSPRECH," &
                "  ADR_ANSPRECH.NUMMER As ANSPP_NUMMER, ADR_ANSPRECH.KURZBEZEICHNUNG As ANSPP_KURZBEZEICHNUNG," &
                " ISNULL(USERS.UNZULASSIG,0) As USERSDISABLE," &
                " ISNULL(USERS.GLOBAL_MODEL,0) As GLOBAL_MODEL," &
                " ISNULL(USERS.SUBLEVELS_MODELL,0) As SUBLEVELS_MODELL," &
                " ISNULL(USERS.SPALTEN_BESCHREIBUNG,0) As SPALTEN_BESCHREIBUNG," &
                " ISNULL(USERS.AUSGANGSRECHNUNG_DEAKTIVE,0) As AUSGANGSRECHNUNG_DEAKTIVE," &
                " ISNULL(USERS.MANUELLE_RECHNUNGSSPEREE,0) As MANUELLE_RECHNUNGSSPEREE," &
                " ISNULL(USERS.HAB_SERIENANDERUNG,0) As HAB_SERIENANDERUNG," &
                " ISNULL(USERS.AUFTRAGSSTAMMFILTER,0) As AUFTRAGSSTAMMFILTER," &
                " ISNULL(USERS.FILTERSPERREN,0) As FILTERSPERREN," &
                " ISNULL(USERS.VERSCHIEBEN_ACL,0) As VERSCHIEBEN_ACL," &
                " ISNULL(USERS.REPORT_EDIT,0) As REPORT_EDIT," &
                " ISNULL(USERS.CUSTOM_NODE_EDIT,0) As CUSTOM_NODE_EDIT," &
                " ISNULL(USERS.KOMBI_MODEL,0) As KOMBI_MODEL," &
                " ISNULL(USERS.PREISE_EDIT,1) As PREISE_EDIT," &
                " ISNULL(USERS.VERSANDPROFIL,1) As VERSANDPROFIL," &
                " ISNULL(USERS.HAB_PREIS_VON_VETRAG,1) As HAB_PREIS_VON_VETRAG," &
                " ISNULL(USERS.RAHMENVERTRAG,0) As RAHMENVERTRAG," &
                " ISNULL(USERS.ZUABSCHLAGE,0) As ZUABSCHLAGE," &
                " USERS.ID_ACL_ZENTRALE,ACL.ACL,ACL.KURZ As ACLKURZ," &
                " USERS.ID_ACL_LETZTEANMELDUNG, LETZTE_ACL.ACL As LETZTE_ACL_ACL, LETZTE_ACL.KURZ As LETZTE_ACL_KURZ ," &
                "  USERS.ID_T_MRNG_ROLES, T_MRNG_ROLES.KURZ T_MRNG_ROLES_KURZ , T_MRNG_ROLES.LANG T_MRNG_ROLES_LANG ," &
                "  USERS.MRNG_LAST_HAB_NR,  " &
                " USERS.LANGUAGE, USERS.NL_BENUTZERNAME , USERS.NL_PASSWORT , USERS.NL_WEBFIRMA_ID , USERS.INIT_MODULE , USERS.APP_USERNAME , USERS.APP_PASSWORD , USERS.APP_BEMERKUNG , USERS.UNTERSCHRIFT ," &
                "USERS.PFAD_ELDAT,USERS.PFAD_JALVEVIA,USERS.PFAD_MOBILNG, ISNULL(MOBILNG_FTP.ID,0) AS IST_MOBILNG_FTP, MOBILNG_FTP.URL_PATH URL_FTP_MOBILNG , " &
                "USERS.PFAD_WFP,USERS.PFAD_MOBIL , USERS.PFAD_STEH,  ISNULL(STEH_FTP.ID,0) AS IST_STEH_FTP, STEH_FTP.URL_PATH URL_FTP_STEH , " &
                "USERS.PFAD_STEH_STAMMDATEN,  ISNULL(STEH_STAMMDATEN_FTP.ID,0) AS IST_STEH_STAMMDATEN_FTP, STEH_STAMMDATEN_FTP.URL_PATH URL_FTP_STEH_STAMMDATEN , " &
                "USERS.PFAD_ELDAT_SMART, USERS.PFAD_VERTRAG, USERS.BEV_CERTIFIC_PATH , USERS.BEV_PASSWORD,USERS.LANGUAGE_CULTURE," &
                "USERS.AUTOMAT_ELDAT,USERS.AUTOMAT_JALVEVIA,USERS.AUTOMAT_MOBILNG,USERS.AUTOMAT_STEH,USERS.AUTO_INTERVAL_IMP_JALVEVIA,USERS.AUTO_MODUS_IMP_JALVEVIA,USERS.AUTO_INTERVAL_IMP_MOBILNG,USERS.AUTO_INTERVAL_IMP_STEH,USERS.AUTO_INTERVAL_IMP_STEH_STAMMDATEN,USERS.AUTOMAT_WFP" &
                " , ISNULL(USERS.AUTO_REFRESH,0) As AUTO_REFRESH  , ISNULL(USERS.AUTO_REFRESH_INTERVAL_SEC,0) As AUTO_REFRESH_INTERVAL_SEC  , USERS.FOTO " &
                " FROM (Select " & pIdUsers & " As ID) KOPF" &
                " LEFT JOIN USERS On USERS.ID = KOPF.ID" &
                " LEFT JOIN USERS USERSVERTRETER On USERSVERTRETER.ID = USERS.ID_USERS_VERTRETER " &
                " LEFT JOIN ADR ADR_ANSPRECH On ADR_ANSPRECH.ID = USERS.ID_ADR_ANSPRECH " &
                " LEFT JOIN ACL On ACL.ID = USERS.ID_ACL_ZENTRALE" &
                " LEFT JOIN ACL LETZTE_ACL On LETZTE_ACL.ID = USERS.ID_ACL_LETZTEANMELDUNG " &
                " LEFT JOIN T_MRNG_ROLES On T_MRNG_ROLES.ID = USERS.ID_T_MRNG_ROLES" &
                " LEFT JOIN EINST_FTP AS MOBILNG_FTP ON MOBILNG_FTP.ID_USERS = USERS.ID AND ISNULL(MOBILNG_FTP.UNZULASSIG,0) = 0 AND MOBILNG_FTP.PROPERTY_NAME ='PFAD_MOBILNG'" &
                " LEFT JOIN EINST_FTP AS STEH_FTP ON STEH_FTP.ID_USERS = USERS.ID AND ISNULL(STEH_FTP.UNZULASSIG,0) = 0 AND STEH_FTP.PROPERTY_NAME ='PFAD_STEH'" &
                " LEFT JOIN EINST_FTP AS STEH_STAMMDATEN_FTP ON STEH_STAMMDATEN_FTP.ID_USERS = USERS.ID AND ISNULL(STEH_STAMMDATEN_FTP.UNZULASSIG,0) = 0 AND STEH_STAMMDATEN_FTP.PROPERTY_NAME ='PFAD_STEH_STAMMDATEN'"
        ' If more than one enabled EINST_FTP row matches the same property, the joins multiply the
        ' rows, and only the first row is read.
        Dim myRow As DataRow = Table(mySQL).Rows(0)

        ucpcELDAT.Value = myRow("PFAD_ELDAT").ToString
        ucpcJALVEVIA.Value = myRow("PFAD_JALVEVIA").ToString
        ucpcEldatSmart.Value = myRow("PFAD_ELDAT_SMART").ToString
        ucpcVertrag.Value = myRow("PFAD_VERTRAG").ToString
        ucpcMobilNG.Value = myRow("PFAD_MOBILNG").ToString
        uctFTP_MobilNG.Value = myRow("URL_FTP_MOBILNG").ToString
        ' IST_MOBILNG_FTP passed through ISNULL, so it is never DBNull and can be compared with 0
        ' directly.
        uccFTP_MobilNG.ValueChecked = If(myRow("IST_MOBILNG_FTP") <> 0, True, False)
        ucpcWinfortpro.Value = myRow("PFAD_WFP").ToString
        ucpcMobil.Value = myRow("PFAD_MOBIL").ToString
        ucpcSteh.Value = myRow("PFAD_STEH").ToString
        uctFTP_Steh.Value = myRow("URL_FTP_STEH").ToString
        uccFTP_Steh.ValueChecked = If(myRow("IST_STEH_FTP") <> 0, True, False)
        ' A NULL AUTOMAT_* column turns into "" through ToString and reads as unchecked. Any other
        ' stored value is converted to Boolean on assignment, so 1 gives True and 0 gives False.
        uccSteh.ValueChecked = If(myRow("AUTOMAT_STEH").ToString = "", False, myRow("AUTOMAT_STEH"))
        ucnAutomatischInterval_Steh.Value = myRow("AUTO_INTERVAL_IMP_STEH").ToString
        ' No column stores this checkbox; it is derived from the interval just written, by reading
        ' the editor's value back. A NULL AUTO_INTERVAL_IMP_STEH gives "", so the box is unchecked
        ' and the next line locks the interval editor. The interval must be set before this line
        ' runs.
        uccAutomatisch_Steh.ValueChecked = Not (ucnAutomatischInterval_Steh.Value.ToString = "")
        ucnAutomatischInterval_Steh.ValueLock = Not (uccAutomatisch_Steh.ValueChecked)
        ucpcStehStammdaten.Value = myRow("PFAD_STEH_STAMMDATEN").ToString
        uctFTP_StehStammdaten.Value = myRow("URL_FTP_STEH_STAMMDATEN").ToString
        uccFTP_StehStammdaten.ValueChecked = If(myRow("IST_STEH_STAMMDATEN_FTP") <> 0, True, False)
        ' The master-data, JALVEVIA and MobilNG intervals follow the same pattern: a stored
        ' interval turns on the automatic checkbox and unlocks its editor.
        ucnAutomatischInterval_StehStammdaten.Value = myRow("AUTO_INTERVAL_IMP_STEH_STAMMDATEN").ToString
        uccAutomatisch_StehStammdaten.ValueChecked = Not (ucnAutomatischInterval_StehStammdaten.Value.ToString = "")
        ucnAutomatischInterval_StehStammdaten.ValueLock = Not (uccAutomatisch_StehStammdaten.ValueChecked)
        uccELDAT.ValueChecked = If(myRow("AUTOMAT_ELDAT").ToString = "", False, myRow("AUTOMAT_ELDAT"))
        uccJALVEVIA.ValueChecked = If(myRow("AUTOMAT_JALVEVIA").ToString = "", False, myRow("AUTOMAT_JALVEVIA"))
        uccMobilNG.ValueChecked = If(myRow("AUTOMAT_MOBILNG").ToString = "", False, myRow("AUTOMAT_MOBILNG"))
        uccWinfortpro.ValueChecked = If(myRow("AUTOMAT_WFP").ToString = "", False, myRow("AUTOMAT_WFP"))
        ucnAutomatischInterval_JALVEVIA.Value = myRow("AUTO_INTERVAL_IMP_JALVEVIA").ToString
        uccAutomatisch_JALVEVIA.ValueChecked = Not (ucnAutomatischInterval_JALVEVIA.Value.ToString = "")
        ucnAutomatischInterval_JALVEVIA.ValueLock = Not (uccAutomatisch_JALVEVIA.ValueChecked)
        ' The JALVEVIA mode follows the same lock as the JALVEVIA interval.
        uchModus_JALVEVIA.ValueLock = Not (uccAutomatisch_JALVEVIA.ValueChecked)
        ' An empty mode stays blank, 2 and 3 map to their own captions, and any other stored
        ' value, 1 included, falls back to ID 1. The IDs and ColString keys must stay in step with
        ' the uchModus_JALVEVIA list in ValueData.
        Select Case myRow("AUTO_MODUS_IMP_JALVEVIA").ToString
            Case ""
                uchModus_JALVEVIA.Value = ""
            Case "2"
                uchModus_JALVEVIA.ValueID = "2"
                uchModus_JALVEVIA.Value = ColString("3598")
            Case "3"
                uchModus_JALVEVIA.ValueID = "3"
                uchModus_JALVEVIA.Value = ColString("5382")
            Case Else
                uchModus_JALVEVIA.ValueID = "1"
                uchModus_JALVEVIA.Value = ColString("254")
        End Select
        ucnAutomatischInterval_MobilNG.Value = myRow("AUTO_INTERVAL_IMP_MOBILNG").ToString
        uccAutomatisch_MobilNG.ValueChecked = Not (ucnAutomatischInterval_MobilNG.Value.ToString = "")
        ucnAutomatischInterval_MobilNG.ValueLock = Not (uccAutomatisch_MobilNG.ValueChecked)


        uctKurz.Value = myRow("KURZ").ToString
        uctLang.Value = myRow("LANG").ToString
        uctEmail.Value = myRow("EMAIL").ToString

        ' Lookup editors take the key in ValueID, the short text in Value and the long text in
        ' ValueLong. All three come from the joined columns, so no extra query is needed. If the
        ' referenced row no longer exists, the editor keeps the stored ID but shows empty text.
        uchLetzteACL.ValueID = myRow("ID_ACL_LETZTEANMELDUNG").ToString
        uchLetzteACL.Value = myRow("LETZTE_ACL_ACL").ToString
        uchLetzteACL.ValueLong = myRow("LETZTE_ACL_KURZ").ToString


        uchVertreter.ValueID = myRow("IDVERTRETER").ToString
        uchVertreter.Value = myRow("NAMEVERTRETER").ToString
        uchVertreter.ValueLong = myRow("LONGNAMEVERTRETER").ToString
        ' When getLanguagebyKey returns Nothing, for example for an empty or unknown LANGUAGE, all
        ' three parts are cleared so that no text from a previous user remains.
        Dim myLanguage As MyList = getLanguagebyKey(myRow("LANGUAGE").ToString)
        If myLanguage IsNot Nothing Then
            uchLanguage.ValueID = myLanguage.ID
            uchLanguage.Value = myLanguage.Name
            uchLanguage.ValueLong = myLanguage.Tag
        Else
            uchLanguage.ValueID = ""
            uchLanguage.Value = ""
            uchLanguage.ValueLong = ""
        End If
        uchCultureName.ValueID = myRow("LANGUAGE_CULTURE").ToString
        uchCultureName.Value = myRow("LANGUAGE_CULTURE").ToString
        ' The display text is the culture's native name, taken from the stored tag; for example,
        ' "de-DE" gives "Deutsch (Deutschland)".
        uchCultureName.ValueLong = Globalization.CultureInfo.GetCultureInfoByIetfLanguageTag(uchCultureName.Value).NativeName

        ' The dates are assigned without ToString, so each editor receives either the date value
        ' or DBNull itself.
        ucdVon.Value = myRow("VERTRETER_VON")
        ucdBis.Value = myRow("VERTRETER_BIS")
        ucdAngelgt.Value = myRow("ANGELT_AM")
        ucdBearbeitung.Value = myRow("DATUM_ANDERUNG")

        uctAppUserName.Value = myRow("APP_USERNAME").ToString
        ' The app password is stored encrypted and decrypted with PasswordDecryptGet before it is
        ' shown; the BEV password below is handled the same way.
        uctAppUserPsw.Value = PasswordDecryptGet(myRow("APP_PASSWORD").ToString, "PASSWORD_KEY_PLACEHOLDER", "PASSWORD_VECTOR_PLACEHOLDER")
        ucrAppBemerkung.Value = myRow("APP_BEMERKUNG").ToString

        ' The raw FOTO column value, image bytes or DBNull, goes straight to the picture editor.
        peLogo.EditValue = myRow("FOTO")
        ' The signature flag is derived, not stored. DBNull gives unchecked, and a byte array
        ' counts as a signature only if it is longer than 3 bytes, so an empty or 3-byte value
        ' also shows as unchecked.
        bciUnterschrift.Checked = If(IsDBNull(myRow("UNTERSCHRIFT")) = True, False, CType(myRow("UNTERSCHRIFT"), Byte()).Length > 3)


        ' USERSDISABLE passed through ISNULL, so CBool never sees DBNull. Index 1 is chosen for a
        ' user marked UNZULASSIG and index 0 otherwise, so the order of the radio group's items
        ' must match.
        If CBool(myRow("USERSDISABLE")) Then
            rgAktDeakt.SelectedIndex = 1
        Else
            rgAktDeakt.SelectedIndex = 0
        End If
        uctBEVPassword.Value = PasswordDecryptGet(myRow("BEV_PASSWORD").ToString, "PASSWORD_KEY_PLACEHOLDER", "PASSWORD_VECTOR_PLACEHOLDER")
        uctBEVCertificate.Value = myRow("BEV_CERTIFIC_PATH").ToString


        ' The checklist items are looked up by key, and each key must equal a column alias in the
        ' query. Because every flag passed through ISNULL, CBool always gets a number.
        clbcProperty.Items("GLOBAL_MODEL").CheckState = If(CBool(myRow("GLOBAL_MODEL")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("SUBLEVELS_MODELL").CheckState = If(CBool(myRow("SUBLEVELS_MODELL")), CheckState.Checked, CheckState.Unchecked)

        clbcProperty.Items("AUFTRAGSSTAMMFILTER").CheckState = If(CBool(myRow("AUFTRAGSSTAMMFILTER")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("FILTERSPERREN").CheckState = If(CBool(myRow("FILTERSPERREN")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("VERSCHIEBEN_ACL").CheckState = If(CBool(myRow("VERSCHIEBEN_ACL")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("REPORT_EDIT").CheckState = If(CBool(myRow("REPORT_EDIT")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("CUSTOM_NODE_EDIT").CheckState = If(CBool(myRow("CUSTOM_NODE_EDIT")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("KOMBI_MODEL").CheckState = If(CBool(myRow("KOMBI_MODEL")), CheckState.Checked, CheckState.Unchecked)
        ' These three items show checked for a NULL column, because of their ISNULL default of 1.
        clbcProperty.Items("PREISE_EDIT").CheckState = If(CBool(myRow("PREISE_EDIT")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("VERSANDPROFIL").CheckState = If(CBool(myRow("VERSANDPROFIL")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("HAB_PREIS_VON_VETRAG").CheckState = If(CBool(myRow("HAB_PREIS_VON_VETRAG")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("RAHMENVERTRAG").CheckState = If(CBool(myRow("RAHMENVERTRAG")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("ZUABSCHLAGE").CheckState = If(CBool(myRow("ZUABSCHLAGE")), CheckState.Checked, CheckState.Unchecked)

        clbcProperty.Items("SPALTEN_BESCHREIBUNG").CheckState = If(CBool(myRow("SPALTEN_BESCHREIBUNG")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("AUSGANGSRECHNUNG_DEAKTIVE").CheckState = If(CBool(myRow("AUSGANGSRECHNUNG_DEAKTIVE")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("MANUELLE_RECHNUNGSSPEREE").CheckState = If(CBool(myRow("MANUELLE_RECHNUNGSSPEREE")), CheckState.Checked, CheckState.Unchecked)
        clbcProperty.Items("HAB_SERIENANDERUNG").CheckState = If(CBool(myRow("HAB_SERIENANDERUNG")), CheckState.Checked, CheckState.Unchecked)

        uctNL_Psw.Value = myRow("NL_PASSWORT").ToString
        uctNL_Username.Value = myRow("NL_BENUTZERNAME").ToString
        ucnNL_WebFirmaID.Value = myRow("NL_WEBFIRMA_ID").ToString


        uchACL.ValueID = myRow("ID_ACL_ZENTRALE").ToString
        uchACL.Value = myRow("ACL").ToString
        uchACL.ValueLong = myRow("ACLKURZ").ToString

        uchAnsprechPartner.ValueID = myRow("ID_ADR_ANSPRECH").ToString
        uchAnsprechPartner.Value = myRow("ANSPP_NUMMER").ToString
        uchAnsprechPartner.ValueLong = myRow("ANSPP_KURZBEZEICHNUNG").ToString

        uchMRGNRoles.ValueID = myRow("ID_T_MRNG_ROLES").ToString
        uchMRGNRoles.Value = myRow("T_MRNG_ROLES_KURZ").ToString
        uchMRGNRoles.ValueLong = myRow("T_MRNG_ROLES_LANG").ToString

        uctMRGNLatHabNr.Value = myRow("MRNG_LAST_HAB_NR").ToString

        ' AUTO_REFRESH passed through ISNULL, so a NULL stored value arrives as 0 and converts to
        ' False.
        uccAutoRefreshDataEnabled.ValueChecked = myRow("AUTO_REFRESH")
        ' The "0" prefix turns an empty or NULL interval into "0", which gives a zero TimeSpan. A
        ' stored value of 90 becomes "090", which is 90 seconds, or 1:30.
        tseAutoRefreshDataInterval.EditValue = TimeSpan.FromSeconds(CInt("0" & myRow("AUTO_REFRESH_INTERVAL_SEC").ToString))

        ' The start module is cleared first, so it stays empty when INIT_MODULE is empty, when the
        ' navigation tree yields no SQL, or when no list entry matches.
        uchStartModul.Value = ""
        uchStartModul.ValueID = ""
        If myRow("INIT_MODULE").ToString = "" Then
        Else
            ' The list is rebuilt from the navigation tree and searched in order, and the first
            ' row whose ID equals INIT_MODULE wins. A stored key therefore matches only in the
            ' "TagParent|Tag" form that StartModul_ValueDataSource_SQL produces.
            Dim myStartModul As String = StartModul_ValueDataSource_SQL()
            If myStartModul = "" Then
            Else
                Dim myTable_StartModul As DataTable = Table(myStartModul)
                For i = 0 To myTable_StartModul.Rows.Count - 1
                    If myTable_StartModul.Rows(i)("ID").ToString = myRow("INIT_MODULE").ToString Then
                        uchStartModul.Value = myTable_StartModul.Rows(i)("KURZ").ToString
                        uchStartModul.ValueID = myTable_StartModul.Rows(i)("ID").ToString
                        Exit For
                    End If
                Next
                myTable_StartModul = Nothing
            End If
        End If

        Load_tlacl()

        ' When pIdUsers is 0 the query found no user, and the appearance control loads its default
        ' layout instead.
        If pIdUsers = 0 Then ucAppAussehen.PreloadDefaultLayout()
    End Sub


    ''' <summary>
    ''' Sets the query behind each lookup editor. The substitute and role lists leave out rows
    ''' marked UNZULASSIG, and roles are ordered by LDNR. The start-module list comes from the
    ''' navigation tree rather than from a table.
    ''' </summary>
    Private Sub ValueData()
        uchSQL(uchMRGNRoles, " SELECT T_MRNG_ROLES.ID, T_MRNG_ROLES.KURZ, T_MRNG_ROLES.LANG" &
                             " FROM T_MRNG_ROLES" &
                             " WHERE ISNULL(T_MRNG_ROLES.UNZULASSIG,0) = 0" &
                             " ORDER BY T_MRNG_ROLES.LDNR ")

        uchSQL(uchVertreter, "Select ID,KURZ,LANG FROM USERS WHERE ISNULL(UNZULASSIG,0) = 0")

        uchSQL(uchLanguage, SQL_Language())
        uchSQL(uchStartModul, StartModul_ValueDataSource_SQL)

        ' The IDs 1 to 3 here are the values RefreshBenutzer maps back from AUTO_MODUS_IMP_JALVEVIA.
        uchSQL(uchModus_JALVEVIA, "SELECT 1 as ID,'" & ColString("254") & "' KURZ" &
               " UNION ALL " &
               "SELECT 2 as ID,'" & ColString("3598") & "' KURZ" &
               " UNION ALL " &
               "SELECT 3 as ID,'" & ColString("5382") & "' KURZ")


    End Sub

    ''' <summary>
    ''' Builds a navigation bar in a control that exists only for this call, then collects its tree
    ''' nodes. It returns a SELECT over a UNION ALL of literal rows, or "" when there are no nodes.
    ''' For two nodes, each with TagParent A and Tag B, the result has the form SELECT M.* FROM (
    ''' SELECT 'A|B' ID , 'X' KURZ UNION ALL SELECT ... ) M.
    ''' </summary>
    Private Function StartModul_ValueDataSource_SQL() As String
        Dim myResult As String = ""
        Dim mySQL As String = ""
        Dim myTreeNodes As List(Of MyList)
        Dim NavBarControl As New DevExpress.XtraNavBar.NavBarControl
        Dim myTreeView As New C_Main_TreeView

        myTreeView.nbc_Load(NavBarControl)
        myTreeNodes = myTreeView.GetTreeNodes
        NavBarControl.Dispose()

        For i As Integer = 0 To myTreeNodes.Count - 1
            ' Each row's ID joins the parent tag and the node tag with "|", and single quotes are
            ' doubled. A caption such as O'Brien thus becomes 'O''Brien' and the literal stays
            ' valid.
            mySQL += If(mySQL = "", "", " UNION ALL ") & " SELECT '" & Replace(myTreeNodes(i).TagParent & "|" & myTreeNodes(i).Tag, "'", "''") & "' ID , '" & Replace(myTreeNodes(i).Name, "'", "''") & "' KURZ  "
        Next

        If mySQL <> "" Then
            ' Wrapping the union in the derived table M gives callers one SELECT with fixed ID and
            ' KURZ columns.
            myResult = " SELECT M.* FROM ( " & mySQL & " ) M "
        End If
        Return myResult
    End Function
    ''' <summary>
    ''' Reads the telephony columns of the current user. If no USERS row has that ID, none of the
    ''' controls is touched and they keep their earlier values.
    ''' </summary>
    Private Sub RefreshTapi()
        Dim mySQL As String = "SELECT USERS.TAPI_LEITUNG,USERS.TAPI_AMTSVORWAHL, USERS.TAPI_LINE_REGISTER_WITH_START FROM USERS WHERE ID = " & pIdUsers
        Dim myTable As DataTable = Table(mySQL)
        If myTable.Rows.Count >= 1 Then
            ' An empty TAPI_LEITUNG clears the line lookup. Otherwise the line name serves as both
            ' key and display text.
            If myTable.Rows(0)("TAPI_LEITUNG").ToString = "" Then
                uchLeitung.ValueID = ""
                uchLeitung.Value = ""
            Else
                uchLeitung.ValueID = myTable.Rows(0)("TAPI_LEITUNG").ToString
                uchLeitung.Value = myTable.Rows(0)("TAPI_LEITUNG").ToString
            End If

            ucnAmtsVorwahl.Value = myTable.Rows(0)("TAPI_AMTSVORWAHL").ToString
            ' The empty check comes first, so CBool never receives "" from a NULL column. Text
            ' such as "True" or "1" converts to True.
            If myTable.Rows(0)("TAPI_LINE_REGISTER_WITH_START").ToString <> "" AndAlso CBool(myTable.Rows(0)("TAPI_LINE_REGISTER_WITH_START").ToString) Then
                uccLeitungRegistrierenStartApp.ValueChecked = True
            Else
                uccLeitungRegistrierenStartApp.ValueChecked = False
            End If
            myTable = Nothing
        End If
    End Sub

End Class
