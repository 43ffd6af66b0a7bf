' Shows a modal dialog that edits one KLEINKUNDE_VERM record in the ucKK controls and saves it
' back. Run loads the record (or a blank row for id 0) and sets the read-only and wizard button
' layout. It then blocks in ShowDialog and returns whether Savedata stored the record, using
' bolRun. Find_KK looks for a KLEINKUNDE row whose fields all equal the current control values,
' filtered by the IdACL_1 that Run resolves first; the save-to-KLEINKUNDE and choose buttons both
' depend on it.
Imports DevExpress.XtraEditors
Imports DorlaVex
Imports GalleZa
Imports MidetorLocCore
Imports MidetorCodeCore
Imports ObraBex
Imports ValvaLia
Imports LanviVo

Imports DevExpress.XtraScheduler
Imports CalbeTra
Imports JalviVia

Public Class F_KleinKunde_Auswahl
    '-------------------------------------------------------------
    Private IdKleinKundeVermByRef As Integer
    ''' <summary>
    ''' Result of Run. It is set to False before ShowDialog and set to True only by a successful
    ''' Savedata, so a close without saving reports False.
    ''' </summary>
    Private bolRun As Boolean
    ''' <summary>
    ''' ID_ACL_1 of the ACL passed to Run, or 0 when that row is missing or the column is empty. The
    ''' value 0 turns off the ACL condition in Find_KK; the value is also handed to the search
    ''' dialog.
    ''' </summary>
    Private IdACL_1 As Integer
    '-------------------------------------------------------------
    Private bolReadOnly As Boolean
    '-------------------------------------------------------------
    Public Function Run(pReadOnly As Boolean, ByRef pIdKleinKundeVermByRef As Integer, Optional pDefName As String = "", Optional pAddCaption As String = "", Optional pIdAcl As Integer = 0) As Boolean
        bolReadOnly = pReadOnly
        IdKleinKundeVermByRef = pIdKleinKundeVermByRef
        '
        Call C_Loc.LoadFormStrings(Me, True)
        '
        Dim st As String = "SELECT ID_ACL_1 FROM ACL "
        st &= "WHERE ID = " & pIdAcl
        Dim tblQ01 As System.Data.DataTable = C_Data.Table(st)
        If tblQ01.Rows.Count = 0 Then
            IdACL_1 = 0
        Else
            ' Prefixing "0" turns an empty (NULL) value into "0" and leaves a number intact: "17"
            ' becomes "017", which CInt reads as 17.
            IdACL_1 = CInt("0" & tblQ01.Rows(0).Item(0).ToString)
        End If
        tblQ01.Dispose()
        tblQ01 = Nothing
        '
        Dim objQ01 As System.Data.DataTable = C_Data.Table("SELECT KLEINKUNDE_VERM.ANREDE,KLEINKUNDE_VERM.VORNAME,KLEINKUNDE_VERM.NAME," & _
         "KLEINKUNDE_VERM.STRASSE,KLEINKUNDE_VERM.PLZ,KLEINKUNDE_VERM.ORT," & _
         "KLEINKUNDE_VERM.TELEFON,KLEINKUNDE_VERM.TELEFAX,KLEINKUNDE_VERM.ID_T_NATIONEN,T_NATIONEN.KURZ_NATIO," & _
         "T_NATIONEN.LANG AS NATIONENLANG,KLEINKUNDE_VERM.UID_NUMMER " & _
         "FROM (SELECT " & IdKleinKundeVermByRef & " AS ID) KOPF " & _
         "LEFT JOIN KLEINKUNDE_VERM ON KLEINKUNDE_VERM.ID = KOPF.ID " & _
         "LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = KLEINKUNDE_VERM.ID_T_NATIONEN")
        '
        ucKK.uctAnrede.Value = objQ01.Rows(0).Item("ANREDE").ToString
        ' The derived table KOPF always yields exactly one row, so Rows(0) exists even for id 0 or
        ' an unknown id. The LEFT JOINs then give DBNull, which ToString turns into empty text.
        ucKK.uctVorName.Value = objQ01.Rows(0).Item("VORNAME").ToString
        ' For a new record (id 0) the name field is prefilled with pDefName instead of the empty
        ' name from the query.
        ucKK.uctName.Value = IIf(IdKleinKundeVermByRef = 0, pDefName, objQ01.Rows(0).Item("NAME").ToString)
        ucKK.uctStrasse.Value = objQ01.Rows(0).Item("STRASSE").ToString
        ucKK.uctPLZ.Value = objQ01.Rows(0).Item("PLZ").ToString
        ucKK.uctORT.Value = objQ01.Rows(0).Item("ORT").ToString
        ucKK.uctTelefon.Value = objQ01.Rows(0).Item("TELEFON").ToString
        ucKK.uctTelefax.Value = objQ01.Rows(0).Item("TELEFAX").ToString
        ' The nationality picker takes three values (id, short code and long name) from the same
        ' T_NATIONEN join.
        ucKK.uchNationen.ValueID = objQ01.Rows(0).Item("ID_T_NATIONEN").ToString
        ucKK.uchNationen.Value = objQ01.Rows(0).Item("KURZ_NATIO").ToString
        ucKK.uchNationen.ValueLong = objQ01.Rows(0).Item("NATIONENLANG").ToString
        ucKK.uctUID_Nr.Value = objQ01.Rows(0).Item("UID_NUMMER").ToString
        objQ01.Dispose()
        objQ01 = Nothing
        '
        ' ---- Gruppenbox Steuerung - Start ----
        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not bolReadOnly, ucKK.gcMain)
        ' ---- Gruppenbox Steuerung - Ende -----
        rpWeitereFunktionen.Visible = Not bolReadOnly
        ' Read-only mode hides the extra ribbon pages and disables OK, so Savedata cannot be
        ' reached through OK.
        rpgSpecialAktionen.Visible = Not bolReadOnly
        bbiOK.Enabled = Not bolReadOnly
        ' An empty pAddCaption means standalone use with OK/Close. Any other text switches to
        ' wizard buttons Weiter/Abbrechen and appends that text to the window title.
        If pAddCaption = "" Then
            bbiOK.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            bbiAbbrechenWizz.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Else
            bbiOK.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            bbiAbbrechenWizz.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Text &= "      " & pAddCaption
        End If
        ' Reset right before the modal loop so that only a save during this showing makes Run
        ' return True.
        bolRun = False
        ShowDialog()
        Run = bolRun
        ' Hands the caller the key as held in the field after the dialog closes.
        pIdKleinKundeVermByRef = IdKleinKundeVermByRef
    End Function
    '-------------------------------------------------------------
    Private Sub bbiOK_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOK.ItemClick
        ' Closes only after a successful save; if required fields are missing the dialog stays
        ' open for correction.
        If Savedata() Then
            bbiClose.PerformClick()
        End If
    End Sub
    '-------------------------------------------------------------
    Private Function Savedata() As Boolean
        ' Stays False when RequiredCheckDX rejects the group, so callers keep the dialog open.
        Savedata = False
        '
        If LanviVo.C_Layout.RequiredCheckDX("", ucKK.gcMain) Then
            ' ID_ACL and ID_USERS get their column names only when the key is 0; for an existing
            ' record those names are empty. The change user and the GETDATE() timestamp are passed
            ' on every save.
            Call LanviVo.C_Layout.ExecuteFormatSQL("KLEINKUNDE_VERM", "ID", IdKleinKundeVermByRef, {
            {IIf(IdKleinKundeVermByRef = 0, "ID_ACL", ""), C_SharedData.ID_ACL},
            {IIf(IdKleinKundeVermByRef = 0, "ID_USERS", ""), C_SharedData.ID_User},
            {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
            {"DATUM_ANDERUNG", "GETDATE()"},
            {"ANREDE", ucKK.uctAnrede},
            {"VORNAME", ucKK.uctVorName},
            {"NAME", ucKK.uctName},
            {"STRASSE", ucKK.uctStrasse},
            {"PLZ", ucKK.uctPLZ},
            {"ORT", ucKK.uctORT},
            {"TELEFON", ucKK.uctTelefon},
            {"TELEFAX", ucKK.uctTelefax},
            {"ID_T_NATIONEN", ucKK.uchNationen},
            {"UID_NUMMER", ucKK.uctUID_Nr}})
            '
            bolRun = True
            Savedata = True
        End If
    End Function
    '-------------------------------------------------------------
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Ends ShowDialog in Run, which then reads bolRun.
        Me.Close()
    End Sub
    '-------------------------------------------------------------
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernZuKleine.ItemClick
        ' Datensatz mit gleichen Werten vorhanden ?
        If LanviVo.C_Layout.RequiredCheckDX("", ucKK.gcMain) Then
            ' Adds a KLEINKUNDE row only when Find_KK finds no row with exactly these values, so
            ' clicking again with unchanged fields adds nothing more.
            If Find_KK() = 0 Then
                Call LanviVo.C_Layout.ExecuteFormatSQL("KLEINKUNDE", "ID", 0, {
                {"ID_ACL", C_SharedData.ID_ACL},
                {"ID_USERS", C_SharedData.ID_User},
                {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                {"DATUM", "GETDATE()"},
                {"DATUM_ANDERUNG", "GETDATE()"},
                {"ANREDE", ucKK.uctAnrede},
                {"VORNAME", ucKK.uctVorName},
                {"NAME", ucKK.uctName},
                {"STRASSE", ucKK.uctStrasse},
                {"PLZ", ucKK.uctPLZ},
                {"ORT", ucKK.uctORT},
                {"TELEFON", ucKK.uctTelefon},
                {"TELEFAX", ucKK.uctTelefax},
                {"ID_T_NATIONEN", ucKK.uchNationen},
                {"UID_NUMMER", ucKK.uctUID_Nr}})
            End If
        End If
    End Sub
    '-------------------------------------------------------------
    Private Sub bbiWahlen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWahlen.ItemClick
        ' The id of an exact match, or "0", is the search dialog's starting value. After a True
        ' result, st is read as the KLEINKUNDE id to load.
        Dim st As String = CStr(Find_KK())
        With New F_KleinKunde_Suchen
            If .Run(bolReadOnly, st, IdACL_1) Then
                Dim tblQ01 As System.Data.DataTable = C_Data.Table("SELECT KLEINKUNDE.NAME,KLEINKUNDE.VORNAME,KLEINKUNDE.ANREDE,KLEINKUNDE.STRASSE," & _
                "KLEINKUNDE.PLZ,KLEINKUNDE.ID_T_NATIONEN,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG AS NATIONENLANG," & _
                "KLEINKUNDE.ORT,KLEINKUNDE.TELEFON," & _
                "KLEINKUNDE.TELEFAX,KLEINKUNDE.UID_NUMMER FROM KLEINKUNDE " & _
                "LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = KLEINKUNDE.ID_T_NATIONEN " & _
                "WHERE KLEINKUNDE.ID = " & CInt(st))
                '
                ucKK.uctAnrede.Value = tblQ01.Rows(0).Item("ANREDE").ToString
                ' The chosen record overwrites every form field; nothing is stored until OK or
                ' Weiter saves it.
                ucKK.uctVorName.Value = tblQ01.Rows(0).Item("VORNAME").ToString
                ucKK.uctName.Value = tblQ01.Rows(0).Item("NAME").ToString
                ucKK.uctStrasse.Value = tblQ01.Rows(0).Item("STRASSE").ToString
                ucKK.uctPLZ.Value = tblQ01.Rows(0).Item("PLZ").ToString
                ucKK.uctORT.Value = tblQ01.Rows(0).Item("ORT").ToString
                ucKK.uctTelefon.Value = tblQ01.Rows(0).Item("TELEFON").ToString
                ucKK.uctTelefax.Value = tblQ01.Rows(0).Item("TELEFAX").ToString
                ucKK.uchNationen.ValueID = tblQ01.Rows(0).Item("ID_T_NATIONEN").ToString
                ucKK.uchNationen.Value = tblQ01.Rows(0).Item("KURZ_NATIO").ToString
                ucKK.uchNationen.ValueLong = tblQ01.Rows(0).Item("NATIONENLANG").ToString
                ucKK.uctUID_Nr.Value = tblQ01.Rows(0).Item("UID_NUMMER").ToString
                '
                tblQ01 = Nothing

            End If
        End With
    End Sub
    '-------------------------------------------------------------
    Private Function Find_KK() As Integer
        ' Every field must match exactly, and an empty control is matched with IS NULL. Quotes are
        ' doubled, so the name O'Neil becomes 'O''Neil'. When IdACL_1 is nonzero the join accepts
        ' only rows whose ACL has that ID_ACL_1.
        Dim tblQ01 As System.Data.DataTable = C_Data.Table("SELECT KLEINKUNDE.ID FROM KLEINKUNDE" & _
            " INNER JOIN ACL ON ACL.ID = KLEINKUNDE.ID_ACL" & _
            IIf(IdACL_1 = 0, "", " AND ACL.ID_ACL_1 = " & IdACL_1) & _
            " WHERE KLEINKUNDE.NAME" & IIf(ucKK.uctName.Value = "", " IS NULL", " = '" & ucKK.uctName.Value.Replace("'", "''") & "'") & _
             " And KLEINKUNDE.VORNAME" & IIf(ucKK.uctVorName.Value = "", " IS NULL", " = '" & ucKK.uctVorName.Value.Replace("'", "''") & "'") & _
             " AND KLEINKUNDE.ANREDE" & IIf(ucKK.uctAnrede.Value = "", " IS NULL", " = '" & ucKK.uctAnrede.Value.Replace("'", "''") & "'") & _
             " And KLEINKUNDE.STRASSE" & IIf(ucKK.uctStrasse.Value = "", " IS NULL", " = '" & ucKK.uctStrasse.Value.Replace("'", "''") & "'") & _
             " AND KLEINKUNDE.PLZ" & IIf(ucKK.uctPLZ.Value = "", " IS NULL", " = '" & ucKK.uctPLZ.Value.Replace("'", "''") & "'") & _
             " And KLEINKUNDE.ID_T_NATIONEN" & IIf(ucKK.uchNationen.ValueID = "", " IS NULL", " = " & NationenIdSql(ucKK.uchNationen.ValueID)) & _
             " AND KLEINKUNDE.ORT" & IIf(ucKK.uctORT.Value = "", " IS NULL", " = '" & ucKK.uctORT.Value.Replace("'", "''") & "'") & _
             " And KLEINKUNDE.TELEFON" & IIf(ucKK.uctTelefon.Value = "", " IS NULL", " = '" & ucKK.uctTelefon.Value.Replace("'", "''") & "'") & _
             " AND KLEINKUNDE.TELEFAX" & IIf(ucKK.uctTelefax.Value = "", " IS NULL", " = '" & ucKK.uctTelefax.Value.Replace("'", "''") & "'") & _
             " And KLEINKUNDE.UID_NUMMER" & IIf(ucKK.uctUID_Nr.Value = "", " IS NULL", " = '" & ucKK.uctUID_Nr.Value.Replace("'", "''") & "'"))
        ' Returns the first matching id, or 0 when there is no match.
        If tblQ01.Rows.Count = 0 Then
            Find_KK = 0
        Else
            Find_KK = CInt(tblQ01.Rows(0).Item("ID"))
        End If
        tblQ01 = Nothing
    End Function
    '-------------------------------------------------------------
    Private Shared Function NationenIdSql(pValueID As String) As String
        ' Empty input yields empty text; Find_KK already writes IS NULL for an empty id and so
        ' never passes one here.
        If pValueID = "" Then
            Return ""
        End If
        ' CInt makes a non-numeric id throw instead of reaching the SQL text. The number is
        ' written without culture formatting, so "42" stays "42".
        Return CInt(pValueID).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
    Private Sub bbiWeiter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWeiter.ItemClick
        ' The wizard's forward step saves the same way as OK and closes the dialog only when the
        ' save succeeded.
        If Savedata() Then
            Me.Close()
        End If
    End Sub
    '-------------------------------------------------------------
    Private Sub bbiAbbrechenWizz_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechenWizz.ItemClick
        ' Closes without saving and leaves bolRun as it is, so Run returns False unless a save
        ' already happened.
        Me.Close()
    End Sub
End Class
