' Fills the lookup controls of the invoice-header edit page with their choice lists and handles
' its edit and cancel buttons. ValueData first reads the ACL and address-category IDs of the
' header, because the relation-table, delivery-type and payment-type lists are filtered by them,
' so it needs ID_RechKopf or alID to be set beforehand. The fiscal-representative list is loaded
' only when its control raises ValueDataSource, and it is based on the ACL currently chosen in
' uchACL. The edit and cancel buttons switch the page with EnableButtons, and cancelling an
' existing header reloads it through RefreshData.
Imports DevExpress.XtraEditors
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports MidetorNGgen
Imports CalneRio

Partial Public Class ucKopf_edit
    Inherits BaseWizzardPage

    Private Sub ValueData()
        C_Comm.uchSQL(uchRechnungsart, "SELECT T_RECHNUNGSART.ID,T_RECHNUNGSART.NUMMER, T_RECHNUNGSART.LANG FROM T_RECHNUNGSART WHERE ISNULL(T_RECHNUNGSART.UNZULASSIG,0) = 0 ORDER BY T_RECHNUNGSART.LDNR")

        'getting ID_ACL and ID_T_KAT_ADRESS
        Dim I_ID_ACL As Integer = 0
        Dim I_ID_T_KAT_ADRESS As Integer = 0
        ' With entries in alID, their IDs are joined into the IN list (e.g. 3,7,9); otherwise only
        ' ID_RechKopf is used. Only the first returned row is read, so the lists below follow that
        ' header's ACL and address category.
        Dim objDt As DataTable = C_Data.Table("SELECT ID_ACL,ID_T_KAT_ADRESS FROM RECH_KOPF WHERE ID IN (" & IIf(alID.Count = 0, ID_RechKopf, Join(alID.ToArray, ",")) & ")")
        If objDt.Rows.Count > 0 Then
            ' Prefixing "0" turns an empty or DBNull value into 0 and leaves numbers unchanged,
            ' e.g. "" becomes "0", i.e. 0, and "15" becomes "015", i.e. 15.
            I_ID_ACL = CInt("0" & objDt.Rows(0)("ID_ACL").ToString)
            I_ID_T_KAT_ADRESS = CInt("0" & objDt.Rows(0)("ID_T_KAT_ADRESS").ToString)
        End If
        objDt = Nothing

        ' Relation lists 1 to 5 differ only in POS, which selects the relation-table types
        ' configured for that slot in EINST_REL_POS; C_Selection.ACL appends a filter for the
        ' header's ACL.
        C_Comm.uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'RECH_KOPF' AND POS = 1)" & C_Selection.ACL("T_RELTABLE", I_ID_ACL) & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'RECH_KOPF' AND POS = 2)" & C_Selection.ACL("T_RELTABLE", I_ID_ACL) & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'RECH_KOPF' AND POS = 3)" & C_Selection.ACL("T_RELTABLE", I_ID_ACL) & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'RECH_KOPF' AND POS = 4)" & C_Selection.ACL("T_RELTABLE", I_ID_ACL) & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'RECH_KOPF' AND POS = 5)" & C_Selection.ACL("T_RELTABLE", I_ID_ACL) & " ORDER BY T_RELTABLE.LDNR")

        C_Comm.uchSQL(uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ACL.UNZULASSIG=0 ORDER BY ACL.KURZ")
        ' For an address category with IST_AUSGANGSRECHNUNG = 1, only types with IST_VK = 1 are
        ' offered; otherwise only types with IST_EK = 1 are offered. If the category is 0 or not
        ' found, the subquery yields NULL and the ELSE branches apply.
        C_Comm.uchSQL(uchLieferart, "SELECT T_LIEFERART.ID,T_LIEFERART.KURZ,T_LIEFERART.LANG FROM T_LIEFERART WHERE T_LIEFERART.UNZULASSIG = 0 AND T_LIEFERART.IST_VK = CASE WHEN (SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.ID IN (" & I_ID_T_KAT_ADRESS & ")) = 1 THEN  1  ELSE T_LIEFERART.IST_VK  END AND T_LIEFERART.IST_EK = CASE WHEN (SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.ID IN (" & I_ID_T_KAT_ADRESS & ")) = 1 THEN   T_LIEFERART.IST_EK ELSE  1 END ORDER BY T_LIEFERART.LDNR")
        C_Comm.uchSQL(uchKatPreise, "SELECT T_KAT_PREISE.ID, T_KAT_PREISE.KURZ, T_KAT_PREISE.LANG FROM T_KAT_PREISE WHERE ISNULL (T_KAT_PREISE.UNZULASSIG,0) = 0 ORDER BY LDNR")

        ' Builds two fixed rows, ID 1 and ID 2, from the localized texts "823" and "824". KURZ is
        ' the first character of each text, and apostrophes are doubled so the text stays a valid
        ' SQL literal.
        C_Comm.uchSQL(uchNettoBrutto, "SELECT 1 AS ID, '" & Replace(Strings.Left(CStr(ColString("823")), 1), "'", "''") & "'  AS KURZ, '" & Replace(CStr(ColString("823")), "'", "''") & "' AS LANG UNION ALL SELECT 2 AS ID, '" & Replace(Strings.Left(CStr(ColString("824")), 1), "'", "''") & "' AS KURZ, '" & Replace(CStr(ColString("824")), "'", "''") & "' AS LANG ")

        C_Comm.uchSQL(uchGeschaeftsfall, "SELECT ID,KURZ,LANG FROM T_GESCHAEFTSFALL WHERE UNZULASSIG = 0 ORDER BY LDNR")
        ' Uses the same category test as the delivery types: outgoing categories show payment
        ' types flagged FUR_AUSGANGSRECHNUNG, and all others show those flagged
        ' FUR_EINGANGSRECHNUNG.
        C_Comm.uchSQL(uchZahlart, "SELECT ID,KURZ,LANG FROM T_ZAHLART WHERE UNZULASSIG = 0 AND CASE WHEN (SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.ID = " & I_ID_T_KAT_ADRESS & ") =1 THEN FUR_AUSGANGSRECHNUNG ELSE FUR_EINGANGSRECHNUNG END = 1  ORDER BY LDNR")
        C_Comm.uchSQL(uchWahrung, "SELECT T_WAEHRUNG.ID, T_WAEHRUNG.KURZ, T_WAEHRUNG.LANG, ISNULL(T_WAEHRUNG.STANDART,0) _STANDART FROM T_WAEHRUNG WHERE ISNULL (T_WAEHRUNG.UNZULASSIG,0) = 0 ORDER BY T_WAEHRUNG.LDNR")
        C_Comm.uchSQL(uchLanguage, C_Uni.SQL_Language)

    End Sub

    Private Sub uchFiskalvertretung_ValueDataSource() Handles uchFiskalvertretung.ValueDataSource
        ' Joins the ACL chosen in uchACL with its five levels ID_ACL_0 to ID_ACL_4 and with the
        ' current header. The "0" prefix keeps the SQL valid when ValueID or ID_RechKopf is empty.
        Dim sqlDt As DataTable = C_Data.Table("SELECT RECH_KOPF.ID_ADR_KU,RECH_KOPF.ID_KLEINKUNDE_VERM , ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR   FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  LEFT JOIN RECH_KOPF ON 0" & uchACL.ValueID & " =ACL.ID  WHERE RECH_KOPF.ID = 0" & ID_RechKopf)
        Dim iID_ADR As Integer = 0
        If sqlDt.Rows.Count > 0 Then
            ' Walks the columns from last to first and takes the first non-empty one, so ACL0's
            ' address wins over ACL1 through ACL4, then ID_KLEINKUNDE_VERM, and last ID_ADR_KU.
            ' For example, with ACL0 and ACL1 empty and ACL2 = 57, the result is 57. Without a
            ' row, iID_ADR stays 0.
            For i = sqlDt.Columns.Count - 1 To 0 Step -1
                If sqlDt.Rows(0).Item(i).ToString <> "" Then
                    iID_ADR = CInt(sqlDt.Rows(0).Item(i).ToString)
                    Exit For
                End If
            Next
        End If

        C_Comm.uchSQL(uchFiskalvertretung, "SELECT ADR_FISKALVERTRETUNG.ID, T_NATIONEN.KURZ_NATIO, UID FROM ADR_FISKALVERTRETUNG LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = ID_T_NATIONEN WHERE ID_ADR = 0" & iID_ADR & " ORDER BY ADR_FISKALVERTRETUNG.LDNR")
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' The EDIT add-on hook runs before EnableButtons(False) switches the buttons; focus then
        ' moves to uchRechnungsart.
        ExecuteCustomAddon("EDIT")
        EnableButtons(False)
        uchRechnungsart.Focus()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' When isWizard or bolStorno is set, the hosting form closes at once without asking.
        If isWizard Or bolStorno Then CType(Me.ParentForm, XtraForm).Close() : Exit Sub
        If bolNew Then
            ' A new header is discarded only when the user answers Yes; on No the page stays as it
            ' is.
            If C_MssgBox.Meldung("SI-RE-02{" & C_Loc.MeldungText("FE-RE-03") & vbNewLine & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                CType(Me.Parent, XtraForm).Close()
                Exit Sub
            End If
        Else
            ' For an existing header, the stored values are reloaded, and EnableButtons(True)
            ' reverses the state set by the edit button.
            RefreshData()
            EnableButtons(True)
        End If
    End Sub

End Class
