' A user control for editing one HAB header, stored in HAB_KOPF, and its default settings, stored
' in HAB_KOPF_DEF, under an ACL. IdHabKopf is the shared key. RefreshData reads it to fill the
' controls, SaveData inserts a new header when it is 0 and then updates both tables, and
' SaveHabRechData uses the current owner and contract to write billing rows for one HAB item. A
' value of 0 means a new header: lookups are then filled with each table's standard entry instead
' of stored values. The forest-owner (uchWaldbesitzer) and contract (uchVertrag) handlers keep
' those two fields consistent with each other and with the chosen ACL. uchWaldbesitzer.Tag holds
' the last owner ID seen, so a real owner change can be told apart from a reload.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports WfpNGcHAB
Imports LanreTo
Imports CalneRio
Imports WfpNGgen
Imports LanviVo.C_Comm
Imports SqlClient = Microsoft.Data.SqlClient

Public Class ucHabCtrlKopf
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Backing field for IdHabKopf. 0 means no stored header yet, and SaveData replaces it with the
    ''' newly inserted ID.
    ''' </summary>
    Private _IdHabKopf As Integer
    Property IdHabKopf As Integer
        Get
            Return _IdHabKopf
        End Get
        Set(value As Integer)
            _IdHabKopf = value
        End Set
    End Property
    ''' <summary>
    ''' The "0" prefix lets the implicit string-to-Integer conversion cope with an empty selection:
    ''' "" becomes "0", giving 0, and "12" becomes "012", giving 12.
    ''' </summary>
    Public ReadOnly Property AclID As Integer
        Get
            Return "0" & uchACL.ValueID
        End Get
    End Property
    ''' <summary>
    ''' Loads localized captions under the "ucControlsHabKopf" key and refreshes the required-field
    ''' markings for both group boxes. It then copies the owner's ValueLock to the contract, so the
    ''' contract is locked exactly when the owner is.
    ''' </summary>
    Public Sub Run()

        C_Loc.LoadFormStrings(Me, "ucControlsHabKopf")
        Call C_Controls.RefreshEingabePlicht(Me.Controls, "HAB_LOS_POLTER", "")
        Call C_hab.RefreshEingabeKopfLos(Me.Controls, {Me.gcHABKopfDef}.ToList, True)
        uchVertrag.ValueLock = uchWaldbesitzer.ValueLock
    End Sub
    ''' <summary>
    ''' The negation of pValue is passed to EnabledGroupBoxDX, so both group boxes receive the
    ''' opposite of the flag given here.
    ''' </summary>
    Public Sub EnableButtons(ByVal pValue As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcHABKopf)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcHABKopfDef)
    End Sub
    ''' <summary>
    ''' Fills every control from the row that wfp_HAB_KOPF_SEL returns for IdHabKopf and returns
    ''' that row to the caller. Rows(0) is read unconditionally, and several fields are read from
    ''' drKopf even when IdHabKopf is 0, so the procedure must return a row for ID 0 too.
    ''' </summary>
    Public Function RefreshData() As DataRow
        Dim strSql As String
        Dim sqlpar() As SqlClient.SqlParameter
        Dim drKopf As DataRow

        'Kopf
        strSql = "wfp_HAB_KOPF_SEL"
        sqlpar = {C_Data.ParBindInt32("ID_KOPF", IdHabKopf)}
        drKopf = C_Data.Table(strSql, sqlpar).Rows(0)
        'hab
        ucdDU.Value = drKopf.Item("DATUM_DU")
        ' A new header gets today's date as its HAB date; an existing one keeps its stored date.
        If IdHabKopf = 0 Then
            ucdHab.Value = Date.Now
        Else
            ucdHab.Value = drKopf.Item("DATUM_HAB")
        End If
        'ACL
        If IdHabKopf = 0 Then
            Dim objTab As DataTable
            objTab = C_Data.Table("SELECT ID, KURZ,LANG  FROM ACL WHERE ACL.ID =" & C_SharedData.ID_ACL)
            uchACL.ValueID = objTab.Rows(0).Item("ID").ToString
            uchACL.Value = objTab.Rows(0).Item("KURZ").ToString
            uchACL.ValueLong = objTab.Rows(0).Item("LANG").ToString
            objTab = Nothing
        Else
            uchACL.ValueID = drKopf.Item("ID_ACL").ToString
            uchACL.Value = drKopf.Item("ACLKURZ").ToString
            uchACL.ValueLong = drKopf.Item("ACLLANG").ToString
        End If

        'FWJ
        If IdHabKopf = 0 Then
            Dim objTab As DataTable
            ' Takes the first permitted row marked STANDART in LDNR order. If there is none, only
            ' the display value is cleared.
            objTab = C_Data.Table("SELECT ID, KURZ,LANG  FROM T_FWJ WHERE ISNULL(T_FWJ.UNZULASSIG,0)=0 AND STANDART=1 ORDER BY T_FWJ.LDNR")
            If objTab.Rows.Count = 0 Then
                uchFWJ.Value = ""
            Else
                uchFWJ.ValueID = objTab.Rows(0).Item("ID").ToString
                uchFWJ.Value = objTab.Rows(0).Item("KURZ").ToString
                uchFWJ.ValueLong = objTab.Rows(0).Item("LANG").ToString
            End If
            objTab = Nothing
            'NEW HAB NAME
            uctName.Value = C_hab.GetNewNumber("HAB")
            'Waldbesitzer
            If Not uchWaldbesitzer.ValueLock Then
                Dim WBTable As String = ""
                Dim WBWhere As String = ""
                C_Selection.MainFromWhere("ADR_WALDB_HELP", WBTable, WBWhere, "0" & uchACL.ValueID)
                Dim objTabWB As DataTable = C_Data.Table("SELECT TOP 2 ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & WBTable & IIf(WBWhere = "", "", " WHERE " & WBWhere))
                If objTabWB.Rows.Count = 1 Then
                    uchWaldbesitzer.ValueID = objTabWB.Rows(0).Item("ID").ToString
                    uchWaldbesitzer.Value = objTabWB.Rows(0).Item("NUMMER").ToString
                    uchWaldbesitzer.ValueLong = objTabWB.Rows(0).Item("KURZBEZEICHNUNG").ToString
                    ' Looks for contracts of that owner that are released, not closed, of address
                    ' category 'WALDB' and inside the ACL filter. A contract is preselected only
                    ' when exactly one matches.
                    Dim dtVer As DataTable = C_Data.Table("SELECT VERTRAG_KOPF.ID,VERTRAG_KOPF.NUMMER FROM VERTRAG_KOPF  LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL  AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL AND T_KAT_ADRESS.TYP = 'WALDB'" & C_Selection.ACL("VERTRAG_KOPF", "0" & uchACL.ValueID) & " AND VERTRAG_KOPF.ID_ADR_KU = " & CInt(uchWaldbesitzer.ValueID))
                    If dtVer.Rows.Count = 1 Then
                        uchVertrag.ValueID = dtVer.Rows(0).Item("ID").ToString
                        uchVertrag.Value = dtVer.Rows(0).Item("NUMMER").ToString
                    Else
                        uchVertrag.Value = ""
                    End If
                    dtVer = Nothing
                Else
                    uchWaldbesitzer.Value = ""
                    uchVertrag.Value = ""
                End If
                objTabWB = Nothing
            End If
        Else
            'FWJ
            uchFWJ.ValueID = drKopf.Item("ID_T_FWJ").ToString
            uchFWJ.Value = drKopf.Item("T_FWJKURZ").ToString
            uchFWJ.ValueLong = drKopf.Item("T_FWJLANG").ToString
            'NEW HAB NAME
            uctName.Value = drKopf.Item("NAME").ToString
            'Waldbesitzer
            uchWaldbesitzer.ValueID = drKopf.Item("HK_DEF_ID_ADR_WB").ToString
            uchWaldbesitzer.Value = drKopf.Item("ADRNUMMER").ToString
            uchWaldbesitzer.ValueLong = drKopf.Item("ADRKURZ").ToString
            uchVertrag.ValueID = drKopf.Item("ID_VERTRAG_KOPF_WB").ToString
            uchVertrag.Value = drKopf.Item("VERTRAG_KOPFNUMMER").ToString
        End If
        'Bemerkung
        ucrBemerkungIntern.Value = drKopf.Item("BEMERKUNG_INTERN").ToString
        'Bemerkung
        ucrBemerkung.Value = drKopf.Item("HK_DEF_BEMERKUNG").ToString
        'Zugangsart
        If IdHabKopf = 0 AndAlso Not uchZugangsart.ValueLock Then
            Dim objTab As DataTable
            objTab = C_Data.Table("SELECT ID, KURZ,LANG  FROM T_ZUGANGSART WHERE UNZULASSIG = 0 AND STANDART = 1")
            If objTab.Rows.Count > 0 Then
                uchZugangsart.ValueID = objTab.Rows(0).Item("ID").ToString
                uchZugangsart.Value = objTab.Rows(0).Item("KURZ").ToString
                uchZugangsart.ValueLong = objTab.Rows(0).Item("LANG").ToString
            End If
            objTab = Nothing
        Else
            uchZugangsart.ValueID = drKopf.Item("HK_DEF_ID_T_ZUGANGSART").ToString
            uchZugangsart.Value = drKopf.Item("T_ZUGANGSART_KURZ").ToString
            uchZugangsart.ValueLong = drKopf.Item("T_ZUGANGSART_LANG").ToString
        End If
        'Lieferart-Verkauf
        If IdHabKopf = 0 AndAlso Not uchLieferartVk.ValueLock Then
            Dim objTab As DataTable
            ' Sales delivery types are matched on STANDART_VK rather than STANDART.
            objTab = C_Data.Table("SELECT ID, KURZ,LANG  FROM T_LIEFERART WHERE IST_VK=1 AND UNZULASSIG = 0 AND STANDART_VK = 1")
            If objTab.Rows.Count > 0 Then
                uchLieferartVk.ValueID = objTab.Rows(0).Item("ID").ToString
                uchLieferartVk.Value = objTab.Rows(0).Item("KURZ").ToString
                uchLieferartVk.ValueLong = objTab.Rows(0).Item("LANG").ToString
            End If
            objTab = Nothing
        Else
            uchLieferartVk.ValueID = drKopf.Item("HK_DEF_ID_T_LIEFERART_VK").ToString
            uchLieferartVk.Value = drKopf.Item("T_LIEFERART_VK_KURZ").ToString
            uchLieferartVk.ValueLong = drKopf.Item("T_LIEFERART_VK_LANG").ToString
        End If
        'Lieferart-Einkauf
        If IdHabKopf = 0 AndAlso Not uchLieferartEk.ValueLock Then
            Dim objTab As DataTable
            ' Purchase delivery types use IST_EK and the general STANDART flag.
            objTab = C_Data.Table("SELECT ID, KURZ,LANG  FROM T_LIEFERART WHERE IST_EK=1 AND UNZULASSIG = 0 AND STANDART = 1")
            If objTab.Rows.Count > 0 Then
                uchLieferartEk.ValueID = objTab.Rows(0).Item("ID").ToString
                uchLieferartEk.Value = objTab.Rows(0).Item("KURZ").ToString
                uchLieferartEk.ValueLong = objTab.Rows(0).Item("LANG").ToString
            End If
            objTab = Nothing
        Else
            uchLieferartEk.ValueID = drKopf.Item("HK_DEF_ID_T_LIEFERART_EK").ToString
            uchLieferartEk.Value = drKopf.Item("T_LIEFERART_EK_KURZ").ToString
            uchLieferartEk.ValueLong = drKopf.Item("T_LIEFERART_EK_LANG").ToString
        End If
        'Einschlagsart
        If IdHabKopf = 0 AndAlso Not uchEinschlagsart.ValueLock Then
            Dim objTab As DataTable
            objTab = C_Data.Table("SELECT ID, KURZ,LANG  FROM T_EINSCHLAGSART WHERE UNZULASSIG = 0 AND STANDART = 1")
            If objTab.Rows.Count > 0 Then
                uchEinschlagsart.ValueID = objTab.Rows(0).Item("ID").ToString
                uchEinschlagsart.Value = objTab.Rows(0).Item("KURZ").ToString
                uchEinschlagsart.ValueLong = objTab.Rows(0).Item("LANG").ToString
            End If
            objTab = Nothing
        Else
            uchEinschlagsart.ValueID = drKopf.Item("HK_DEF_ID_T_EINSCHLAGSART").ToString
            uchEinschlagsart.Value = drKopf.Item("T_EINSCHLAGSART_KURZ").ToString
            uchEinschlagsart.ValueLong = drKopf.Item("T_EINSCHLAGSART_LANG").ToString
        End If
        'Rückeart
        If IdHabKopf = 0 AndAlso Not uchRueckeart.ValueLock Then
            Dim objTab As DataTable
            objTab = C_Data.Table("SELECT ID, KURZ,LANG  FROM T_RUECKEART WHERE UNZULASSIG = 0 AND STANDART = 1")
            If objTab.Rows.Count > 0 Then
                uchRueckeart.ValueID = objTab.Rows(0).Item("ID").ToString
                uchRueckeart.Value = objTab.Rows(0).Item("KURZ").ToString
                uchRueckeart.ValueLong = objTab.Rows(0).Item("LANG").ToString
            End If
            objTab = Nothing
        Else
            uchRueckeart.ValueID = drKopf.Item("HK_DEF_ID_T_RUECKEART").ToString
            uchRueckeart.Value = drKopf.Item("T_RUECKEART_KURZ").ToString
            uchRueckeart.ValueLong = drKopf.Item("T_RUECKEART_LANG").ToString
        End If
        'Abfuhr
        If IdHabKopf = 0 AndAlso Not uchAbfuhr.ValueLock Then
            Dim objTab As DataTable
            objTab = C_Data.Table("SELECT ID, KURZ,LANG  FROM T_ABFUHR WHERE UNZULASSIG = 0 AND STANDART = 1")
            If objTab.Rows.Count > 0 Then
                uchAbfuhr.ValueID = objTab.Rows(0).Item("ID").ToString
                uchAbfuhr.Value = objTab.Rows(0).Item("KURZ").ToString
                uchAbfuhr.ValueLong = objTab.Rows(0).Item("LANG").ToString
            End If
            objTab = Nothing
        Else
            uchAbfuhr.ValueID = drKopf.Item("HK_DEF_ID_T_ABFUHR").ToString
            uchAbfuhr.Value = drKopf.Item("T_ABFUHR_KURZ").ToString
            uchAbfuhr.ValueLong = drKopf.Item("T_ABFUHR_LANG").ToString
        End If
        'Lagerort
        uctLagerort.Value = drKopf.Item("HK_DEF_LAGERORT").ToString
        'Projekt
        uchProjekt.ValueID = drKopf.Item("HK_DEF_ID_T_PROJEKT").ToString
        uchProjekt.Value = drKopf.Item("T_PROJEKT_KURZ").ToString
        uchProjekt.ValueLong = drKopf.Item("T_PROJEKT_LANG").ToString
        'Objekt
        uchObjekt.ValueID = drKopf.Item("HK_DEF_ID_T_OBJEKT").ToString
        uchObjekt.Value = drKopf.Item("T_OBJEKT_KURZ").ToString
        uchObjekt.ValueLong = drKopf.Item("T_OBJEKT_LANG").ToString
        'Abfrachtungsort
        uctAbfOrtName.Value = drKopf.Item("HK_DEF_ABFRACHTUNGS_ORT").ToString
        'Datum Freigabe
        ucdDatumFreigabe.Value = drKopf.Item("HK_DEF_DATUM_FREIG")
        'Name Freigabe
        uctFreigabeName.Value = drKopf.Item("USERS_FREIGKURZ").ToString
        'Datum Gesperrt
        ucdDatumGesperrt.Value = drKopf.Item("HK_DEF_DATUM_GESP")
        'Name Gesperrt
        uctGesperrtName.Value = drKopf.Item("USERS_GESPKURZ").ToString
        'Datum Abgeschl.
        ucdDatumAbgeschl.Value = drKopf.Item("DATUM_ABGESCHLOSSEN")
        'Name Abschl.
        uctAbgeschlName.Value = drKopf.Item("USERS_ABGESKURZ").ToString

        ' Records the loaded owner ID as the last one seen. uchWaldbesitzer_ValueChanged then
        ' compares against it and shows the reminder only when the ID really differs.
        uchWaldbesitzer.Tag = uchWaldbesitzer.ValueID

        Return drKopf
    End Function
    ''' <summary>
    ''' Binds the selection query of each fixed lookup through uchSQL. Each list excludes entries
    ''' flagged UNZULASSIG and is ordered by LDNR. The owner and contract lists are not set here:
    ''' their handlers build them on demand because they depend on the current ACL and owner.
    ''' </summary>
    Public Sub ValueData()

        ' The ACL list is limited to ACLs assigned to the substitute user when ID_USER_VERTRETER
        ' is nonzero, and to the logged-in user otherwise. For example, ID_USER_VERTRETER = 0 with
        ' ID_User = 7 lists the ACLs of user 7.
        uchSQL(uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID IN (SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(C_SharedData.ID_USER_VERTRETER = 0, C_SharedData.ID_User, C_SharedData.ID_USER_VERTRETER) & ")" & " ORDER BY ACL.KURZ")

        uchSQL(uchFWJ, "SELECT T_FWJ.ID, T_FWJ.KURZ,T_FWJ.LANG  FROM T_FWJ WHERE ISNULL(T_FWJ.UNZULASSIG,0)=0 ORDER BY T_FWJ.LDNR")

        uchSQL(uchZugangsart, "SELECT T_ZUGANGSART.ID, T_ZUGANGSART.KURZ,T_ZUGANGSART.LANG  FROM T_ZUGANGSART WHERE ISNULL(T_ZUGANGSART.UNZULASSIG,0)=0 ORDER BY T_ZUGANGSART.LDNR")

        uchSQL(uchEinschlagsart, "SELECT T_EINSCHLAGSART.ID, T_EINSCHLAGSART.KURZ,T_EINSCHLAGSART.LANG  FROM T_EINSCHLAGSART WHERE ISNULL(T_EINSCHLAGSART.UNZULASSIG,0)=0 ORDER BY T_EINSCHLAGSART.LDNR")

        uchSQL(uchRueckeart, "SELECT T_RUECKEART.ID, T_RUECKEART.KURZ,T_RUECKEART.LANG  FROM T_RUECKEART WHERE ISNULL(T_RUECKEART.UNZULASSIG,0)=0 ORDER BY T_RUECKEART.LDNR")

        uchSQL(uchAbfuhr, "SELECT T_ABFUHR.ID, T_ABFUHR.KURZ,T_ABFUHR.LANG  FROM T_ABFUHR WHERE ISNULL(T_ABFUHR.UNZULASSIG,0)=0 ORDER BY T_ABFUHR.LDNR")

        uchSQL(uchLieferartVk, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_VK,0)=1 ORDER BY T_LIEFERART.LDNR")

        uchSQL(uchLieferartEk, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_EK,0)=1 ORDER BY T_LIEFERART.LDNR")

        uchSQL(uchProjekt, "SELECT T_PROJEKT.ID, T_PROJEKT.KURZ, T_PROJEKT.LANG FROM T_PROJEKT WHERE ISNULL(T_PROJEKT.UNZULASSIG,0)=0 ORDER BY T_PROJEKT.LDNR")

        uchSQL(uchObjekt, "SELECT T_OBJEKT.ID, T_OBJEKT.KURZ, T_OBJEKT.LANG, T_OBJEKT.BEMERKUNG FROM T_OBJEKT WHERE ISNULL(T_OBJEKT.UNZULASSIG,0)=0 ORDER BY T_OBJEKT.LDNR")

    End Sub
    ''' <summary>
    ''' Stops at the first failure: required fields in gcHABKopf, then in gcHABKopfDef, then the
    ''' name check. The name check gets the ACL and the header's own ID; when it fails, focus moves
    ''' to the name field.
    ''' </summary>
    Public Function CheckData() As Boolean
        If Not C_Layout.RequiredCheckDX("", Me.gcHABKopf) Then Return False
        If Not C_Layout.RequiredCheckDX("", Me.gcHABKopfDef) Then Return False
        If Not C_hab.CheckHabName(uctName.Value, uchACL.ValueID, IdHabKopf) Then
            C_Focus.SetFocus(Me, uctName)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Persists the header and returns its ID. A new header is inserted first because the check
    ''' procedure and both updates below are keyed on IdHabKopf. HAB_KOPF and HAB_KOPF_DEF are then
    ''' updated from column/value pairs, where a value is either a control or a plain value such as
    ''' the user ID or the text "GETDATE()".
    ''' </summary>
    Public Function SaveData() As Integer
        Dim strSql As String
        Dim dt As DataTable
        Dim sqlpar() As SqlClient.SqlParameter

        'Kopf anlegen
        If IdHabKopf = 0 Then
            strSql = "wfp_HAB_KOPF_INS"
            sqlpar = {C_Data.ParBindInt32("ID_ACL", uchACL.ValueID),
                      C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                      C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)
            }
            ' The first cell of the insert's result is the new ID. Writing it back into IdHabKopf
            ' makes every later call on this control target the new header.
            IdHabKopf = C_Data.Table(strSql, sqlpar).Rows(0)(0)
            ' Takes a lock on the new header right after creation, under the key "ID_HAB_KOPF".
            C_Lock.LockOn("ID_HAB_KOPF", IdHabKopf)
        End If
        'Prüfung durchführen
        strSql = "cust_wfp_HAB_PRUF"
        ' Runs the check procedure on the header, passing the user and the session ACL from
        ' C_SharedData rather than the ACL chosen in uchACL.
        sqlpar = {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
        C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("pHabTable", 12, "HAB_KOPF"), C_Data.ParBindInt32("pID_HabTable", IdHabKopf)}
        dt = C_Data.Table(strSql, sqlpar)
        ' A non-empty first cell is only shown as a hint, wrapped in the message key. Saving
        ' continues either way.
        If dt.Rows(0)(0).ToString.Trim <> "" Then
            C_MssgBox.Meldung("IN-SP-01{" & dt.Rows(0)(0).ToString & "}", ucMssgBoxTyp.Hinweis, "", "")
        End If
        'Kopf update
        C_Layout.ExecuteFormatSQL("HAB_KOPF", "ID", IdHabKopf,
                                      {{"ID_ACL", uchACL.ValueID},
                                      {"NAME", uctName},
                                      {"DATUM_DU", ucdDU},
                                      {"DATUM_HAB", ucdHab},
                                      {"ID_T_FWJ", uchFWJ},
                                      {"BEMERKUNG_INTERN", ucrBemerkungIntern},
                                      {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                      {"DATUM_ANDERUNG", "GETDATE()"}
                                     })
        'Kopf Definition
        C_Layout.ExecuteFormatSQL("HAB_KOPF_DEF", "ID_HAB_KOPF", IdHabKopf,
                                    {{"BEMERKUNG", ucrBemerkung.Value},
                                    {"ID_ADR_WB", uchWaldbesitzer},
                                    {"ID_VERTRAG_KOPF_WB", uchVertrag},
                                    {"DATUM_FREIGABE", ucdDatumFreigabe},
                                    {"DATUM_GESPERRT", ucdDatumGesperrt},
                                    {"ID_T_ZUGANGSART", uchZugangsart},
                                    {"ID_T_LIEFERART_VK", uchLieferartVk},
                                    {"ID_T_LIEFERART_EK", uchLieferartEk},
                                    {"ID_T_EINSCHLAGSART", uchEinschlagsart},
                                    {"ID_T_RUECKEART", uchRueckeart},
                                    {"ID_T_ABFUHR", uchAbfuhr},
                                    {"ID_T_PROJEKT", uchProjekt},
                                    {"ID_T_OBJEKT", uchObjekt},
                                    {"LAGERORT", uctLagerort},
                                    {"ABFRACHTUNGS_ORT", uctAbfOrtName}
                                 })
        ' After an insert this is the newly created ID, not the 0 the control started with.
        Return IdHabKopf
    End Function
    ''' <summary>
    ''' Writes one HAB_RECH_DATA row per 'WALDB' address category for the HAB item ID_Item. The lot
    ''' header (HAB_LOS_KOPF) of that item supplies a fallback owner and contract, which are used
    ''' only when this control has no owner selected.
    ''' </summary>
    Public Sub SaveHabRechData(ByVal ID_Item As Integer)
        Dim ID_ADR As Integer = 0
        Dim ID_VERTRAG_KOPF As Integer = 0
        Dim dtRep As DataTable
        dtRep = C_Data.Table("Select HAB_LOS_KOPF.ID_ADR_WB,HAB_LOS_KOPF.ID_VERTRAG_KOPF_WB FROM HAB INNER JOIN HAB_LOS_KOPF On HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF WHERE HAB.ID = " & ID_Item)
        If dtRep.Rows.Count > 0 Then
            ' Owner and contract are taken from the lot only when its owner column is not null;
            ' otherwise both stay 0.
            If Not IsDBNull(dtRep.Rows(0).Item(0)) Then
                ID_ADR = dtRep.Rows(0).Item("ID_ADR_WB")
                ' The "0" prefix keeps the Integer conversion working when the contract value is
                ' empty, giving 0; a value of 5 becomes "05", which is 5.
                ID_VERTRAG_KOPF = "0" & dtRep.Rows(0).Item("ID_VERTRAG_KOPF_WB")
            End If
        End If
        dtRep = Nothing
        'Werte ermitteln


        'HAB REch Table 20.04.15
        Dim dt As DataTable = C_Data.Table("Select ID,UPD_RECH_KUNDE FROM T_KAT_ADRESS WHERE TYP = 'WALDB'")
        ' A category whose UPD_RECH_KUNDE is "LISTE" (any case) is skipped, but only when the lot
        ' supplied an owner.
        For index = 0 To dt.Rows.Count - 1
            If dt.Rows(index).Item("UPD_RECH_KUNDE").ToString.Equals("LISTE", StringComparison.CurrentCultureIgnoreCase) And ID_ADR <> 0 Then
                Continue For
            End If
            ' No row is written unless either this control or the lot provides an owner.
            If uchWaldbesitzer.ValueID <> "" Or ID_ADR <> 0 Then
                ' The contract follows the owner's source. With no owner in the control, the lot's
                ' contract is used; otherwise the control's contract is used, with "" becoming 0.
                ' For example, no control owner, lot owner 17 and lot contract 0 give ID_ADR 17
                ' and ID_VERTRAG_KOPF NULL.
                Dim ID_VK_TEMP As Integer = IIf(uchWaldbesitzer.ValueID = "", ID_VERTRAG_KOPF, "0" & uchVertrag.ValueID)
                C_Data.ExecuteSQL(" INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_USERS, ID_USERS_ANDERUNG, DATUM_ANDERUNG, ID_ADR,ID_VERTRAG_KOPF, PREIS_EINH, ID_T_MWST) VALUES (" & ID_Item & "," &
                dt.Rows(index).Item("ID") & "," &
                C_SharedData.ID_User & "," &
                C_SharedData.ID_User & ",GETDATE(), " &
                If(uchWaldbesitzer.ValueID = "", ID_ADR, CInt(uchWaldbesitzer.ValueID)) & "," &
                IIf(ID_VK_TEMP = 0, "NULL", ID_VK_TEMP) & ",NULL, NULL)")
            End If
        Next
        dt = Nothing
    End Sub
    ''' <summary>
    ''' Builds the owner list from the FROM and WHERE parts that C_Selection returns for
    ''' "ADR_WALDB_HELP" under the current ACL. An empty WHERE part leaves the WHERE keyword out.
    ''' </summary>
    Private Sub uchWaldbesitzer_ValueDataSource() Handles uchWaldbesitzer.ValueDataSource
        Dim from As String = ""
        Dim where As String = ""
        C_Selection.MainFromWhere("ADR_WALDB_HELP", from, where, "0" & uchACL.ValueID)
        uchSQL(uchWaldbesitzer, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & from & IIf(where = "", "", " WHERE " & where))
    End Sub
    ''' <summary>
    ''' Opens the address search under the same help key and ACL. When it returns True, the current
    ''' ValueID is stored in Tag before ValuePressCtrlOK is set, so a comparison against Tag in
    ''' uchWaldbesitzer_ValueChanged finds no difference for this ID.
    ''' </summary>
    Private Sub uchWaldbesitzer_ValuePressCtrl() Handles uchWaldbesitzer.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        If F.Run(uchWaldbesitzer.ValueID, "ADR_WALDB_HELP", "0" & uchACL.ValueID) = True Then
            uchWaldbesitzer.Tag = uchWaldbesitzer.ValueID
            uchWaldbesitzer.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' The reminder for an owner runs only when a previous ID is known, the new one is not empty
    ''' and the two differ. Tag is then updated, so the next change compares against this owner.
    ''' </summary>
    Private Sub uchWaldbesitzer_ValueChanged() Handles uchWaldbesitzer.ValueChanged
        If uchWaldbesitzer.Tag IsNot Nothing AndAlso uchWaldbesitzer.ValueID <> "" AndAlso uchWaldbesitzer.Tag.ToString <> uchWaldbesitzer.ValueID Then
            Call C_Adr.ShowErinnerung(uchWaldbesitzer.ValueID)
        End If
        uchWaldbesitzer.Tag = uchWaldbesitzer.ValueID

        'Bei Wechsel des Waldbesitzers prüfen ob in Quasatoren schon zugewiesen
        If uchWaldbesitzer.ValueID <> "" Then
            If C_Data.Table("SELECT COUNT(T_QUASATOR.ID) FROM HAB_KOPF " &
                            " INNER JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                            " INNER JOIN HAB on HAB.ID_HAB_KOPF = HAB_KOPF.ID " &
                            " INNER JOIN T_QUASATOR on T_QUASATOR.ID = HAB.ID_T_QUASATOR " &
                            " WHERE HAB_KOPF.ID = " & IdHabKopf & " And T_QUASATOR.ID_ADR_WB <> " & CInt(uchWaldbesitzer.ValueID)).Rows(0)(0) > 0 Then

                C_MssgBox.Meldung("In-HE-07", ucMssgBoxTyp.Hinweis, "", "")
            End If

            ' After the contract is rechecked, only an empty contract is filled in. One is chosen
            ' only when exactly one open, released 'WALDB' contract of this owner exists within
            ' the ACL.
            uchVertrag.ValueCheck()
            If uchVertrag.ValueID = "" Then
                Dim dtVer As DataTable = C_Data.Table("SELECT VERTRAG_KOPF.ID,VERTRAG_KOPF.NUMMER FROM VERTRAG_KOPF  LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL  AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL AND T_KAT_ADRESS.TYP = 'WALDB'" & C_Selection.ACL("VERTRAG_KOPF", "0" & uchACL.ValueID) & " AND VERTRAG_KOPF.ID_ADR_KU = " & CInt(uchWaldbesitzer.ValueID))
                If dtVer.Rows.Count = 1 Then
                    uchVertrag.ValueID = dtVer.Rows(0).Item("ID").ToString
                    uchVertrag.Value = dtVer.Rows(0).Item("NUMMER").ToString
                End If
                dtVer = Nothing
            End If
        Else
            ' Clearing the owner also clears the contract.
            uchVertrag.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Both the owner and contract lists are filtered by ACL, so an ACL change rechecks both.
    ''' </summary>
    Private Sub uchACL_ValueChanged() Handles uchACL.ValueChanged
        uchWaldbesitzer.ValueCheck()
        uchVertrag.ValueCheck()
    End Sub

    ''' <summary>
    ''' Lists open, released 'WALDB' contracts within the ACL, narrowed to the selected owner's
    ''' contracts when an owner is set.
    ''' </summary>
    Private Sub uchVertrag_ValueDataSource() Handles uchVertrag.ValueDataSource
        Dim strSql As String = "SELECT VERTRAG_KOPF.ID,VERTRAG_KOPF.NUMMER FROM VERTRAG_KOPF  LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL  AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL AND T_KAT_ADRESS.TYP = 'WALDB'" & C_Selection.ACL("VERTRAG_KOPF", "0" & uchACL.ValueID) & If(uchWaldbesitzer.ValueID = "", "", " AND VERTRAG_KOPF.ID_ADR_KU = " & CInt(uchWaldbesitzer.ValueID))
        uchSQL(uchVertrag, strSql)
    End Sub

    ''' <summary>
    ''' Opens the contract selection with the current ID and the same filter as the contract list.
    ''' After Run returns True, tmpID is used as the chosen contract's ID, and its number is read
    ''' from VERTRAG_KOPF; Rows(0) expects that contract to exist.
    ''' </summary>
    Private Sub uchVertrag_ValuePressCtrl() Handles uchVertrag.ValuePressCtrl
        Dim tmpID As String = uchVertrag.ValueID
        Dim tmpWhere As String = "VERTRAG_KOPF.DATUM_ABGESCHLOSSEN Is NULL And VERTRAG_KOPF.DATUM_FREIGABE Is Not NULL And T_KAT_ADRESS.TYP = 'WALDB'" & C_Selection.ACL("VERTRAG_KOPF", "0" & uchACL.ValueID) & If(uchWaldbesitzer.ValueID = "", "", " AND VERTRAG_KOPF.ID_ADR_KU = " & CInt(uchWaldbesitzer.ValueID))
        Dim F As New F_Vertrag_Auswahl
        If F.Run(tmpID, C_Gen.GetFrom("VERTRAG", 25, C_Gen.GetFrom("VERTRAG", 22, "")), tmpWhere, "'WALDB'") = True Then
            Dim dt As DataTable
            dt = C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & CInt(tmpID))
            uchVertrag.ValueID = tmpID
            uchVertrag.Value = dt.Rows(0).Item("NUMMER")
            uchVertrag.ValuePressCtrlOK = "ID"
            dt = Nothing
        End If
        F.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the owner from the chosen contract's customer only when no owner is set yet, so an
    ''' owner the user already picked is never overwritten. If the contract has no matching address,
    ''' only the owner's display value is cleared.
    ''' </summary>
    Private Sub uchVertrag_ValueChanged() Handles uchVertrag.ValueChanged
        'Waldbesitzer aus Vertrag nachstellen
        If uchVertrag.ValueID <> "" AndAlso uchWaldbesitzer.ValueID = "" Then
            Dim dt As DataTable
            dt = C_Data.Table("SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM VERTRAG_KOPF " &
                            " INNER JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" &
                            " WHERE VERTRAG_KOPF.ID = " & CInt(uchVertrag.ValueID))
            If dt.Rows.Count = 0 Then
                uchWaldbesitzer.Value = ""
            Else
                uchWaldbesitzer.ValueID = dt.Rows(0).Item("ID").ToString
                uchWaldbesitzer.Value = dt.Rows(0).Item("NUMMER").ToString
                uchWaldbesitzer.ValueLong = dt.Rows(0).Item("KURZBEZEICHNUNG").ToString
            End If
            dt = Nothing
        End If
    End Sub
End Class
