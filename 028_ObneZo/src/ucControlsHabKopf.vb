' Edits one header record in HAB_KOPF and its companion row in HAB_KOPF_DEF through lookup and
' text controls. RefreshData reads one row from wfp_HAB_KOPF_SEL for IdHabKopf and fills the
' controls from it. When IdHabKopf is 0 it instead picks default rows for unlocked fields, and
' sometimes a uchWaldbesitzer and contract that are the only candidates. ValueData sets the lists
' behind the lookups, and CheckData validates required fields and the name. SaveData inserts a
' header when the ID is 0, then writes both tables under that ID, while the change handlers keep
' uchACL, uchWaldbesitzer and uchVertrag consistent.
Imports LanviVo
Imports WfpNGgen
Imports CB = LanviVo.C_SharedData
Public Class ucControlsHabKopf
    ''' <summary>
    ''' Backing ID of the edited header; 0 means it has not been inserted yet, and SaveData replaces
    ''' it with the new ID.
    ''' </summary>
    Private _IdHabKopf As Integer
#Region "Properties........"
    ''' <summary>
    ''' Hidden from designer serialization, so the form designer never writes a fixed ID into
    ''' generated code.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdHabKopf As Integer
        Get
            Return _IdHabKopf
        End Get
        Set(value As Integer)
            _IdHabKopf = value
        End Set
    End Property
    ''' <summary>
    ''' Prefixing "0" turns an empty ValueID into "0", so the implicit conversion to Integer gives 0
    ''' instead of failing; e.g. "" gives 0 and "12" gives "012", which is 12.
    ''' </summary>
    Public ReadOnly Property AclID As Integer
        Get
            Return "0" & uchACL.ValueID
        End Get
    End Property
#End Region
#Region "Init controls"
    ''' <summary>
    ''' Copying the lock state of uchWaldbesitzer to uchVertrag keeps both fields locked or editable
    ''' together; RefreshData checks uchWaldbesitzer.ValueLock before auto-filling both.
    ''' </summary>
    Public Sub Init()
        WfpLocCore.C_Loc.LoadFormStrings(Me, "ucControlsHabKopf", True)
        LanreTo.C_Controls.RefreshEingabePlicht(Me.Controls, "HAB_LOS_POLTER")
        uchVertrag.ValueLock = uchWaldbesitzer.ValueLock
    End Sub
    ''' <summary>
    ''' The flag is inverted: pValue True disables both group boxes, False enables them.
    ''' </summary>
    Public Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcHABKopf)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcHABKopfDef)

    End Sub
    ''' <summary>
    ''' Rows(0) is read even when IdHabKopf is 0, because the default branches still take GUID,
    ''' DATUM_DU, remarks and the remaining fields from this row; an empty result would throw here.
    ''' </summary>
    Public Function RefreshData() As DataRow
        ' Daten rausholen
        Dim mData As DataRow = DorlaVex.C_Data.Table("wfp_HAB_KOPF_SEL",
                                                        {DorlaVex.C_Data.ParBindInt32("ID_KOPF", IdHabKopf)}).Rows(0)


        uctGUID.Value = mData("GUID").ToString
        ucdDU.Value = mData("DATUM_DU")
        ' A new record starts with today's date; an existing one keeps its stored date.
        If IdHabKopf = 0 Then ucdHab.Value = Date.Now Else ucdHab.Value = mData("DATUM_HAB")
        'ACL
        If IdHabKopf = 0 Then
            ' A new record takes the ACL held in shared data; Rows(0) throws if that ACL ID has no
            ' row.
            Dim mAcl = DorlaVex.C_Data.Table("SELECT ID, KURZ,LANG  FROM ACL WHERE ACL.ID =" & CB.ID_ACL)
            uchACL.ValueID = mAcl.Rows(0)("ID").ToString
            uchACL.Value = mAcl.Rows(0)("KURZ").ToString
            uchACL.ValueLong = mAcl.Rows(0)("LANG").ToString
        Else
            uchACL.ValueID = mData("ID_ACL").ToString
            uchACL.Value = mData("ACLKURZ").ToString
            uchACL.ValueLong = mData("ACLLANG").ToString
        End If

        If IdHabKopf = 0 Then
            ' Takes the first permitted row flagged STANDART=1 in LDNR order; with no such row the
            ' field is left empty.
            Dim mFWJ = DorlaVex.C_Data.Table("SELECT ID, KURZ,LANG  FROM T_FWJ WHERE ISNULL(T_FWJ.UNZULASSIG,0)=0 AND STANDART=1 ORDER BY T_FWJ.LDNR")
            If mFWJ.Rows.Count = 0 Then
                uchFWJ.Value = ""
            Else
                uchFWJ.ValueID = mFWJ.Rows(0)("ID").ToString
                uchFWJ.Value = mFWJ.Rows(0)("KURZ").ToString
                uchFWJ.ValueLong = mFWJ.Rows(0)("LANG").ToString
            End If

            ' A new record gets its name from c_hab.GetNewNumber("HAB") rather than from the
            ' selected row.
            uctName.Value = c_hab.GetNewNumber("HAB")
            'Waldbesitzer
            If uchWaldbesitzer.ValueLock = False Then
                Dim mSelectFrom As String = ""
                Dim mSelectWhere As String = ""
                C_Selection.MainFromWhere("ADR_WALDB_HELP", mSelectFrom, mSelectWhere, "0" & uchACL.ValueID)
                ' TOP 2 is enough to tell exactly one match from several; the owner is filled only
                ' when the ACL-filtered selection yields exactly one address.
                Dim mADR As DataTable = DorlaVex.C_Data.Table("SELECT TOP 2 ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & mSelectFrom & IIf(mSelectWhere = "", "", " WHERE " & mSelectWhere))

                If mADR.Rows.Count = 1 Then
                    uchWaldbesitzer.ValueID = mADR.Rows(0)("ID").ToString
                    uchWaldbesitzer.Value = mADR.Rows(0)("NUMMER").ToString
                    uchWaldbesitzer.ValueLong = mADR.Rows(0)("KURZBEZEICHNUNG").ToString
                    ' Open contracts only: not closed, released, address category WALDB, within
                    ' the ACL, and belonging to the owner just chosen.
                    Dim mVertrag As DataTable = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.ID,VERTRAG_KOPF.NUMMER " &
                                                                          "FROM VERTRAG_KOPF " &
                                                                          " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU " &
                                                                          "LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS " &
                                                                          "WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " &
                                                                          " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" &
                                                                          " AND T_KAT_ADRESS.TYP = 'WALDB'" & C_Selection.ACL("VERTRAG_KOPF", "0" & uchACL.ValueID) &
                                                                          " AND VERTRAG_KOPF.ID_ADR_KU = " & CInt(uchWaldbesitzer.ValueID))


                    ' A contract is proposed only when exactly one qualifies; with none or several
                    ' the field is cleared.
                    If mVertrag.Rows.Count = 1 Then
                        uchVertrag.ValueID = mVertrag.Rows(0)("ID").ToString
                        uchVertrag.Value = mVertrag.Rows(0)("NUMMER").ToString
                    Else
                        uchVertrag.Value = ""
                    End If
                Else
                    ' Zero matches or two or more leave both the owner and the contract empty.
                    uchWaldbesitzer.Value = ""
                    uchVertrag.Value = ""
                End If
            End If


        Else
            ' An existing record shows exactly what is stored: names, IDs and display texts all
            ' come from the joined row.
            uchFWJ.ValueID = mData("ID_T_FWJ").ToString
            uchFWJ.Value = mData("T_FWJKURZ").ToString
            uchFWJ.ValueLong = mData("T_FWJLANG").ToString
            uctName.Value = mData("NAME").ToString
            uchWaldbesitzer.ValueID = mData("HK_DEF_ID_ADR_WB").ToString
            uchWaldbesitzer.Value = mData("ADRNUMMER").ToString
            uchWaldbesitzer.ValueLong = mData("ADRKURZ").ToString
            uchVertrag.ValueID = mData("ID_VERTRAG_KOPF_WB").ToString
            uchVertrag.Value = mData("VERTRAG_KOPFNUMMER").ToString
        End If
        ' Both remark fields are always taken from the row, for new and existing records alike.
        ucrBemerkungIntern.Value = mData("BEMERKUNG_INTERN").ToString
        ucrBemerkung.Value = mData("HK_DEF_BEMERKUNG").ToString
        ' For each lookup below, only a new record with an unlocked field gets the default row;
        ' otherwise the Else branch runs, also for a new record whose field is locked, and then
        ' takes the columns of the row returned for ID 0.
        If IdHabKopf = 0 AndAlso uchZugangsart.ValueLock = False Then
            Dim mZugangsart As DataTable = DorlaVex.C_Data.Table("SELECT ID, KURZ,LANG  FROM T_ZUGANGSART WHERE UNZULASSIG = 0 AND STANDART = 1")
            ' If no default row exists the field keeps whatever it already holds.
            If mZugangsart.Rows.Count > 0 Then
                uchZugangsart.ValueID = mZugangsart.Rows(0)("ID").ToString
                uchZugangsart.Value = mZugangsart.Rows(0)("KURZ").ToString
                uchZugangsart.ValueLong = mZugangsart.Rows(0)("LANG").ToString
            End If
        Else
            uchZugangsart.ValueID = mData("HK_DEF_ID_T_ZUGANGSART").ToString
            uchZugangsart.Value = mData("T_ZUGANGSART_KURZ").ToString
            uchZugangsart.ValueLong = mData("T_ZUGANGSART_LANG").ToString
        End If

        If IdHabKopf = 0 AndAlso uchLieferartVk.ValueLock = False Then
            ' The sales delivery type uses the STANDART_VK flag and IST_VK, while the purchase one
            ' below uses STANDART and IST_EK.
            Dim mLieferart As DataTable = DorlaVex.C_Data.Table("SELECT ID, KURZ,LANG  FROM T_LIEFERART WHERE IST_VK=1 AND UNZULASSIG = 0 AND STANDART_VK = 1")
            If mLieferart.Rows.Count > 0 Then
                uchLieferartVk.ValueID = mLieferart.Rows(0)("ID").ToString
                uchLieferartVk.Value = mLieferart.Rows(0)("KURZ").ToString
                uchLieferartVk.ValueLong = mLieferart.Rows(0)("LANG").ToString
            End If
        Else
            uchLieferartVk.ValueID = mData("HK_DEF_ID_T_LIEFERART_VK").ToString
            uchLieferartVk.Value = mData("T_LIEFERART_VK_KURZ").ToString
            uchLieferartVk.ValueLong = mData("T_LIEFERART_VK_LANG").ToString
        End If

        If IdHabKopf = 0 AndAlso uchLieferartEk.ValueLock = False Then
            Dim mLieferart As DataTable = DorlaVex.C_Data.Table("SELECT ID, KURZ,LANG  FROM T_LIEFERART WHERE IST_EK=1 AND UNZULASSIG = 0 AND STANDART = 1")
            If mLieferart.Rows.Count > 0 Then
                uchLieferartEk.ValueID = mLieferart.Rows(0)("ID").ToString
                uchLieferartEk.Value = mLieferart.Rows(0)("KURZ").ToString
                uchLieferartEk.ValueLong = mLieferart.Rows(0)("LANG").ToString
            End If
        Else
            uchLieferartEk.ValueID = mData("HK_DEF_ID_T_LIEFERART_EK").ToString
            uchLieferartEk.Value = mData("T_LIEFERART_EK_KURZ").ToString
            uchLieferartEk.ValueLong = mData("T_LIEFERART_EK_LANG").ToString
        End If

        If IdHabKopf = 0 AndAlso uchEinschlagsart.ValueLock = False Then
            Dim mEinschlagsart As DataTable = DorlaVex.C_Data.Table("SELECT ID, KURZ,LANG  FROM T_EINSCHLAGSART WHERE UNZULASSIG = 0 AND STANDART = 1")
            If mEinschlagsart.Rows.Count > 0 Then
                uchEinschlagsart.ValueID = mEinschlagsart.Rows(0)("ID").ToString
                uchEinschlagsart.Value = mEinschlagsart.Rows(0)("KURZ").ToString
                uchEinschlagsart.ValueLong = mEinschlagsart.Rows(0)("LANG").ToString
            End If
        Else
            uchEinschlagsart.ValueID = mData("HK_DEF_ID_T_EINSCHLAGSART").ToString
            uchEinschlagsart.Value = mData("T_EINSCHLAGSART_KURZ").ToString
            uchEinschlagsart.ValueLong = mData("T_EINSCHLAGSART_LANG").ToString
        End If
        If IdHabKopf = 0 AndAlso uchRueckeart.ValueLock = False Then
            Dim mRueckeart As DataTable = DorlaVex.C_Data.Table("SELECT ID, KURZ,LANG  FROM T_RUECKEART WHERE UNZULASSIG = 0 AND STANDART = 1")
            If mRueckeart.Rows.Count > 0 Then
                uchRueckeart.ValueID = mRueckeart.Rows(0)("ID").ToString
                uchRueckeart.Value = mRueckeart.Rows(0)("KURZ").ToString
                uchRueckeart.ValueLong = mRueckeart.Rows(0)("LANG").ToString
            End If
        Else
            uchRueckeart.ValueID = mData("HK_DEF_ID_T_RUECKEART").ToString
            uchRueckeart.Value = mData("T_RUECKEART_KURZ").ToString
            uchRueckeart.ValueLong = mData("T_RUECKEART_LANG").ToString
        End If

        If IdHabKopf = 0 AndAlso uchAbfuhr.ValueLock = False Then
            Dim mAbfuhr As DataTable = DorlaVex.C_Data.Table("SELECT ID, KURZ,LANG  FROM T_ABFUHR WHERE UNZULASSIG = 0 AND STANDART = 1")
            If mAbfuhr.Rows.Count > 0 Then
                uchAbfuhr.ValueID = mAbfuhr.Rows(0)("ID").ToString
                uchAbfuhr.Value = mAbfuhr.Rows(0)("KURZ").ToString
                uchAbfuhr.ValueLong = mAbfuhr.Rows(0)("LANG").ToString
            End If
        Else
            uchAbfuhr.ValueID = mData("HK_DEF_ID_T_ABFUHR").ToString
            uchAbfuhr.Value = mData("T_ABFUHR_KURZ").ToString
            uchAbfuhr.ValueLong = mData("T_ABFUHR_LANG").ToString
        End If

        ' Storage place, project, object, release, lock and close data have no defaults and always
        ' come from the row.
        uctLagerort.Value = mData("HK_DEF_LAGERORT").ToString

        uchProjekt.ValueID = mData("HK_DEF_ID_T_PROJEKT").ToString
        uchProjekt.Value = mData("T_PROJEKT_KURZ").ToString
        uchProjekt.ValueLong = mData("T_PROJEKT_LANG").ToString

        uchObjekt.ValueID = mData("HK_DEF_ID_T_OBJEKT").ToString
        uchObjekt.Value = mData("T_OBJEKT_KURZ").ToString
        uchObjekt.ValueLong = mData("T_OBJEKT_LANG").ToString

        uctAbfOrtName.Value = mData("HK_DEF_ABFRACHTUNGS_ORT").ToString
        ' Date columns are assigned as raw values without ToString, so a null column reaches the
        ' date control as DBNull.
        ucdDatumFreigabe.Value = mData("HK_DEF_DATUM_FREIG")
        uctFreigabeName.Value = mData("USERS_FREIGKURZ").ToString
        ucdDatumGesperrt.Value = mData("HK_DEF_DATUM_GESP")
        uctGesperrtName.Value = mData("USERS_GESPKURZ").ToString
        ucdDatumAbgeschl.Value = mData("DATUM_ABGESCHLOSSEN")
        uctAbgeschlName.Value = mData("USERS_ABGESKURZ").ToString
        ' Tag holds the loaded owner ID as the baseline that uchWaldbesitzer_ValueChanged compares
        ' against before showing a reminder.
        uchWaldbesitzer.Tag = uchWaldbesitzer.ValueID

        ' The row is returned so the caller can read columns this control does not display.
        Return mData

    End Function

    Public Sub ValueData()
        ' The ACL list holds only permitted ACLs assigned to the user; when a deputy user ID is
        ' set (non-zero) that ID is used instead of the user's own.
        C_Comm.uchSQL(uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID IN (SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(CB.ID_USER_VERTRETER = 0, CB.ID_User, CB.ID_USER_VERTRETER) & ")" & " ORDER BY ACL.KURZ")
        ' Each list excludes rows marked UNZULASSIG, treating NULL as allowed, and is ordered by
        ' LDNR.
        C_Comm.uchSQL(uchFWJ, "SELECT T_FWJ.ID, T_FWJ.KURZ,T_FWJ.LANG  FROM T_FWJ WHERE ISNULL(T_FWJ.UNZULASSIG,0)=0 ORDER BY T_FWJ.LDNR")
        C_Comm.uchSQL(uchZugangsart, "SELECT T_ZUGANGSART.ID, T_ZUGANGSART.KURZ,T_ZUGANGSART.LANG  FROM T_ZUGANGSART WHERE ISNULL(T_ZUGANGSART.UNZULASSIG,0)=0 ORDER BY T_ZUGANGSART.LDNR")
        C_Comm.uchSQL(uchEinschlagsart, "SELECT T_EINSCHLAGSART.ID, T_EINSCHLAGSART.KURZ,T_EINSCHLAGSART.LANG  FROM T_EINSCHLAGSART WHERE ISNULL(T_EINSCHLAGSART.UNZULASSIG,0)=0 ORDER BY T_EINSCHLAGSART.LDNR")
        C_Comm.uchSQL(uchRueckeart, "SELECT T_RUECKEART.ID, T_RUECKEART.KURZ,T_RUECKEART.LANG  FROM T_RUECKEART WHERE ISNULL(T_RUECKEART.UNZULASSIG,0)=0 ORDER BY T_RUECKEART.LDNR")
        C_Comm.uchSQL(uchAbfuhr, "SELECT T_ABFUHR.ID, T_ABFUHR.KURZ,T_ABFUHR.LANG  FROM T_ABFUHR WHERE ISNULL(T_ABFUHR.UNZULASSIG,0)=0 ORDER BY T_ABFUHR.LDNR")
        ' The two delivery-type lookups share T_LIEFERART and differ only in the IST_VK or IST_EK
        ' filter.
        C_Comm.uchSQL(uchLieferartVk, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_VK,0)=1 ORDER BY T_LIEFERART.LDNR")
        C_Comm.uchSQL(uchLieferartEk, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_EK,0)=1 ORDER BY T_LIEFERART.LDNR")
        C_Comm.uchSQL(uchProjekt, "SELECT T_PROJEKT.ID, T_PROJEKT.KURZ, T_PROJEKT.LANG FROM T_PROJEKT WHERE ISNULL(T_PROJEKT.UNZULASSIG,0)=0 ORDER BY T_PROJEKT.LDNR")
        ' The object list also returns BEMERKUNG, as a fourth column.
        C_Comm.uchSQL(uchObjekt, "SELECT T_OBJEKT.ID, T_OBJEKT.KURZ, T_OBJEKT.LANG, T_OBJEKT.BEMERKUNG FROM T_OBJEKT WHERE ISNULL(T_OBJEKT.UNZULASSIG,0)=0 ORDER BY T_OBJEKT.LDNR")
    End Sub

#End Region
#Region "Save data..."
    ''' <summary>
    ''' Stops at the first failure: required fields of the header box, then of the defaults box,
    ''' then the name check.
    ''' </summary>
    Public Function CheckData() As Boolean
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcHABKopf) Then Return False
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcHABKopfDef) Then Return False

        ' The current ID (0 for a new record) is passed with the name and ACL; on failure focus
        ' moves to the name field before returning False.
        If Not c_hab.CheckHabName(uctName.Value, uchACL.ValueID, IdHabKopf) Then ValvaLia.C_Focus.SetFocus(Me, uctName) : Return False
        Return True
    End Function
    ''' <summary>
    ''' Insert comes first so both updates below have an ID to target; the same ID is then returned
    ''' to the caller.
    ''' </summary>
    Public Function SaveData() As Integer
        If IdHabKopf = 0 Then
            Dim mTable As DataTable = DorlaVex.C_Data.Table("wfp_HAB_KOPF_INS",
                                                              {DorlaVex.C_Data.ParBindInt32("ID_ACL", uchACL.ValueID),
                                                               DorlaVex.C_Data.ParBindInt32("ID_USERS", CB.ID_User),
                                                               DorlaVex.C_Data.ParBindInt32("ID_USERS_ANDERUNG", CB.ID_User)})
            ' The first column of the first returned row is taken as the new header ID, and the
            ' record is locked under it.
            IdHabKopf = mTable.Rows(0)(0)
            C_Lock.LockOn("ID_HAB_KOPF", IdHabKopf)
        End If

        ' The check procedure runs on every save; any text it returns is only shown as
        ' information, and saving continues regardless.
        Dim mTable_PRUF As DataTable = DorlaVex.C_Data.Table("cust_wfp_HAB_PRUF",
                                                               {DorlaVex.C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                                                DorlaVex.C_Data.ParBindInt32("pID_USERS", CB.ID_User),
                                                                DorlaVex.C_Data.ParBindInt32("pID_ACL", CB.ID_ACL),
                                                                DorlaVex.C_Data.ParBindNVarCh("pHabTable", 12, "HAB_KOPF"),
                                                                DorlaVex.C_Data.ParBindInt32("pID_HabTable", IdHabKopf)})
        ' Blank or whitespace-only results are ignored; otherwise the text is embedded in the
        ' message key between braces.
        If mTable_PRUF.Rows(0)(0).ToString.Trim <> "" Then
            Call C_MssgBox.Meldung("IN-SP-01{" & mTable_PRUF.Rows(0)(0).ToString & "}", ucMssgBoxTyp.Information, "", "")
        End If

        ' Updates the header row keyed by ID; each pair maps a column to either a control or a
        ' plain value.
        LanviVo.C_Layout.ExecuteFormatSQL("HAB_KOPF", "ID", IdHabKopf,
                                  {{"ID_ACL", uchACL.ValueID},
                                   {"NAME", uctName},
                                   {"DATUM_DU", ucdDU},
                                   {"DATUM_HAB", ucdHab},
                                   {"ID_T_FWJ", uchFWJ},
                                   {"BEMERKUNG_INTERN", ucrBemerkungIntern},
                                   {"ID_USERS_ANDERUNG", CB.ID_User},
                                   {"DATUM_ANDERUNG", "GETDATE()"}})


        ' The defaults row is keyed by ID_HAB_KOPF; BEMERKUNG is passed as the control's Value
        ' while the other entries pass the control itself.
        LanviVo.C_Layout.ExecuteFormatSQL("HAB_KOPF_DEF", "ID_HAB_KOPF", IdHabKopf,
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
                                   {"ABFRACHTUNGS_ORT", uctAbfOrtName}})

        Return IdHabKopf
    End Function

#End Region
#Region "Save data..."
    ''' <summary>
    ''' Uses the same ACL-filtered ADR_WALDB_HELP selection as the auto-fill in RefreshData, so the
    ''' list and the proposed default agree.
    ''' </summary>
    Private Sub uchWaldbesitzer_ValueDataSource() Handles uchWaldbesitzer.ValueDataSource
        Dim mSelectFrom As String = ""
        Dim mSelectWhere As String = ""
        C_Selection.MainFromWhere("ADR_WALDB_HELP", mSelectFrom, mSelectWhere, "0" & uchACL.ValueID)
        C_Comm.uchSQL(uchWaldbesitzer, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & mSelectFrom & IIf(mSelectWhere = "", "", " WHERE " & mSelectWhere))
    End Sub
    ''' <summary>
    ''' The Ctrl key opens the address search scoped to the current ACL; the dialog is disposed
    ''' whether or not a choice was made.
    ''' </summary>
    Private Sub uchWaldbesitzer_ValuePressCtrl() Handles uchWaldbesitzer.ValuePressCtrl
        Dim mF_Adresse_Suchen As New CalneRio.F_Adresse_Suchen
        With mF_Adresse_Suchen
            If .Run(uchWaldbesitzer.ValueID, "ADR_WALDB_HELP", "0" & uchACL.ValueID) Then
                ' Tag is set to the picked ID, so a later ValueChanged for this same ID shows no
                ' reminder.
                uchWaldbesitzer.Tag = uchWaldbesitzer.ValueID
                uchWaldbesitzer.ValuePressCtrlOK = "ID"
            End If
            mF_Adresse_Suchen.Dispose()
        End With
    End Sub
    Private Sub uchWaldbesitzer_ValueChanged() Handles uchWaldbesitzer.ValueChanged
        ' A reminder appears only when a baseline exists, the new ID is non-empty and differs from
        ' it; e.g. Tag "5" and new ID "7" shows it, while clearing the field does not.
        If uchWaldbesitzer.Tag IsNot Nothing AndAlso
                uchWaldbesitzer.ValueID <> "" AndAlso
                uchWaldbesitzer.Tag.ToString <> uchWaldbesitzer.ValueID Then
            CalneRio.C_Adr.ShowErinnerung(uchWaldbesitzer.ValueID)
        End If
        ' The baseline is updated on every change, including clearing, so each switch is compared
        ' with the value just before it.
        uchWaldbesitzer.Tag = uchWaldbesitzer.ValueID
        If uchWaldbesitzer.ValueID <> "" Then
            ' Counts positions of this header whose T_QUASATOR belongs to another owner; any such
            ' position triggers an information message, but the change is kept.
            If DorlaVex.C_Data.Table("SELECT COUNT(T_QUASATOR.ID) FROM HAB_KOPF " &
                                       " INNER JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                                       " INNER JOIN HAB on HAB.ID_HAB_KOPF = HAB_KOPF.ID " &
                                       " INNER JOIN T_QUASATOR on T_QUASATOR.ID = HAB.ID_T_QUASATOR " &
                                       " WHERE HAB_KOPF.ID = " & IdHabKopf &
                                       " And T_QUASATOR.ID_ADR_WB <> " & CInt(uchWaldbesitzer.ValueID)).Rows(0)(0) > 0 Then
                Call C_MssgBox.Meldung("In-HE-07", ucMssgBoxTyp.Information, "", "")
            End If

            ' ValueCheck runs first; a contract is proposed only when uchVertrag is empty
            ' afterwards.
            uchVertrag.ValueCheck()
            If uchVertrag.ValueID = "" Then
                Dim mVertrag As DataTable = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.ID,VERTRAG_KOPF.NUMMER " &
                                                                      "FROM VERTRAG_KOPF " &
                                                                      " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU " &
                                                                      "LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS " &
                                                                      "WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " &
                                                                      " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" &
                                                                      " AND T_KAT_ADRESS.TYP = 'WALDB'" & C_Selection.ACL("VERTRAG_KOPF", "0" & uchACL.ValueID) &
                                                                      " AND VERTRAG_KOPF.ID_ADR_KU = " & CInt(uchWaldbesitzer.ValueID))

                ' Unlike RefreshData, the field is not cleared when none or several contracts
                ' qualify.
                If mVertrag.Rows.Count = 1 Then
                    uchVertrag.ValueID = mVertrag.Rows(0)("ID").ToString
                    uchVertrag.Value = mVertrag.Rows(0)("NUMMER").ToString
                End If
            End If
        Else
            ' Clearing the owner also clears the contract.
            uchVertrag.Value = ""
        End If

    End Sub
    ''' <summary>
    ''' Both owner and contract lists are filtered by ACL, so changing the ACL rechecks both values.
    ''' </summary>
    Private Sub uchACL_ValueChanged() Handles uchACL.ValueChanged
        uchWaldbesitzer.ValueCheck()
        uchVertrag.ValueCheck()
    End Sub

    Private Sub uchVertrag_ValueDataSource() Handles uchVertrag.ValueDataSource
        ' Same open-contract filter as the auto-fill; the owner condition is added only when an
        ' owner is set, otherwise contracts of every WALDB owner in the ACL are listed.
        Dim mSQL As String = "SELECT VERTRAG_KOPF.ID,VERTRAG_KOPF.NUMMER " &
                            "FROM VERTRAG_KOPF " &
                            " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU " &
                            "LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS " &
                            "WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " &
                            " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" &
                            " AND T_KAT_ADRESS.TYP = 'WALDB'" & C_Selection.ACL("VERTRAG_KOPF", "0" & uchACL.ValueID) &
                            If(uchWaldbesitzer.ValueID = "", "", " AND VERTRAG_KOPF.ID_ADR_KU = " & CInt(uchWaldbesitzer.ValueID))
        C_Comm.uchSQL(uchVertrag, mSQL)
    End Sub
    Private Sub uchVertrag_ValuePressCtrl() Handles uchVertrag.ValuePressCtrl
        Dim mID_Vertrag As String = uchVertrag.ValueID
        ' The picker gets the same conditions as a bare WHERE fragment, so it offers the same
        ' contracts as the lookup list.
        Dim mWhere As String = "VERTRAG_KOPF.DATUM_ABGESCHLOSSEN Is NULL And VERTRAG_KOPF.DATUM_FREIGABE Is Not NULL And T_KAT_ADRESS.TYP = 'WALDB'" & C_Selection.ACL("VERTRAG_KOPF", "0" & uchACL.ValueID) &
                            If(uchWaldbesitzer.ValueID = "", "", " AND VERTRAG_KOPF.ID_ADR_KU = " & CInt(uchWaldbesitzer.ValueID))
        Dim mVertrag As New F_Vertrag_Auswahl
        ' mID_Vertrag is read after Run as the chosen contract ID.
        If mVertrag.Run(mID_Vertrag, C_GenOld.GetFrom("VERTRAG", 25, C_GenOld.GetFrom("VERTRAG", 22, "")), mWhere, "'WALDB'") Then
            ' Rows(0) throws if the chosen ID no longer has a contract row.
            Dim mTable As DataTable = DorlaVex.C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & CInt(mID_Vertrag))
            uchVertrag.ValueID = mID_Vertrag
            uchVertrag.Value = mTable.Rows(0)("NUMMER")
            uchVertrag.ValuePressCtrlOK = "ID"
        End If
        mVertrag.Dispose()
    End Sub
    ''' <summary>
    ''' Choosing a contract while no owner is set fills the owner from the contract's customer
    ''' address; an owner already set is left unchanged.
    ''' </summary>
    Private Sub uchVertrag_ValueChanged() Handles uchVertrag.ValueChanged
        If uchVertrag.ValueID <> "" Then
            If uchWaldbesitzer.ValueID = "" Then
                Dim mADR As DataTable = DorlaVex.C_Data.Table("SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM VERTRAG_KOPF " &
                                                                " INNER JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" &
                                                                " WHERE VERTRAG_KOPF.ID = " & CInt(uchVertrag.ValueID))
                ' With no matching address only the display text is cleared.
                If mADR.Rows.Count = 0 Then
                    uchWaldbesitzer.Value = ""
                Else
                    uchWaldbesitzer.ValueID = mADR.Rows(0)("ID").ToString
                    uchWaldbesitzer.Value = mADR.Rows(0)("NUMMER").ToString
                    uchWaldbesitzer.ValueLong = mADR.Rows(0)("KURZBEZEICHNUNG").ToString
                End If
            End If
        End If
    End Sub

    Private Sub uctName_ValueChanged() Handles uctName.ValueChanged
    End Sub
#End Region


End Class
