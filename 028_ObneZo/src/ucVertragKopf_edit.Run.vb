' Loads a contract header into the edit control and prepares it for viewing, editing or creating a
' record. Run stores the contract id, read-only flag, address category type and address in shared
' fields. It then sets up the buttons, the tabs and the mandatory-field markings, and fills the
' pick lists through ValueData. For a new editable record it prefills defaults from the company,
' the address category and the customer address. The one-time setup, including the custom actions
' and the OPEN addon, is guarded by bolIsFirstLoad, which Run clears at its end.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraScheduler.Outlook.Interop
Imports MidetorAI.C_Prompt
Imports MidetorAI.enumAIArt
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports MidetorIO.C_PDF
Imports MidetorLocCore
Imports MidetorModelCore
Imports LanreTo
Imports CalneRio
Imports MidetorNGgen


Partial Public Class ucVertragKopf_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Reports istChange, which Run resets to False each time a record is loaded.
    ''' </summary>
    Public ReadOnly Property bolChange As Boolean
        Get
            Return istChange
        End Get
    End Property

    ''' <summary>
    ''' True while the close button is disabled, so it follows whatever last set bbiClose.Enabled,
    ''' such as EnableButtons.
    ''' </summary>
    Public ReadOnly Property IsEditing As Boolean
        Get
            Return Not bbiClose.Enabled
        End Get
    End Property

    ''' <summary>
    ''' Returns the id currently held by the control; before any save this is the id passed to Run,
    ''' so a new record reports 0.
    ''' </summary>
    Public ReadOnly Property GetNewID As Integer
        Get
            Return IdVertragKopf
        End Get
    End Property

    ''' <summary>
    ''' Treats the record as new exactly when no id is given: Run(0, …) passes pIstNeu = True, while
    ''' Run(15, …) passes False.
    ''' </summary>
    Public Sub Run(ByVal pIdVertragKopf As Int32, ByVal pReadOnly As Boolean, ByVal pEdit As Boolean, ByVal pTtypKatAdr As String,
                   ByVal pIdAdr As Integer)
        Run(pIdVertragKopf, pReadOnly, pEdit, pTtypKatAdr, pIdAdr, pIdVertragKopf = 0)
    End Sub


    ''' <summary>
    ''' TypKatAdr and IdAdr must be assigned before RefreshEingabePlicht and ValueData run, because
    ''' both build their keys or SQL from these fields.
    ''' </summary>
    Public Sub Run(ByVal pIdVertragKopf As Int32, ByVal pReadOnly As Boolean, ByVal pEdit As Boolean,
                   ByVal pTypKatAdr As String, ByVal pIdAdr As Integer, ByVal pIstNeu As Boolean)
        Dim dt As DataTable

        '--- Define in module   - Defaults...
        Me.IdVertragKopf = pIdVertragKopf
        Me.bolReadOnly = pReadOnly
        Me.istChange = False
        TypKatAdr = pTypKatAdr
        IdAdr = pIdAdr

        bolNew = pIstNeu

        ' When the caller gives no address, it is taken from the stored contract's ID_ADR_KU. A
        ' missing row or an empty column leaves IdAdr at 0, which later skips the customer
        ' prefill.
        If IdAdr = 0 Then
            dt = C_Data.Table("SELECT ID_ADR_KU FROM VERTRAG_KOPF WHERE ID = " & IdVertragKopf)
            If dt.Rows.Count > 0 _
                AndAlso dt.Rows(0)("ID_ADR_KU").ToString <> "" Then
                IdAdr = CInt(dt.Rows(0)("ID_ADR_KU"))
            End If
            dt = Nothing
        End If



        '--- Define on Load - Form Handling...
        If bolIsFirstLoad = True Then
            ' Runs only on the first call, so reloading another record does not register the
            ' action menu twice.
            C_Loc.LoadFormStrings(Me, True)
            Dim clsFrmAction As New C_FormAction(Me)
            clsFrmAction.InitCustomActionMenu()

            ' The lambda reads IdVertragKopf each time the action fires, so it sees the current id
            ' rather than the one present at registration.
            clsFrmAction.CustomRibbonAction("VERTRAG_KOPF", Function() CStr(IdVertragKopf))
        End If

        'wenn es neue datensatz als Speichern Onlr nötig
        If bolNew AndAlso Not bolReadOnly Then
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Else
            'Ändern  Always
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        End If

        '--- Define Tabs..
        RefreshEingabePlicht()

        xtcMain.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        xtpBahn.PageVisible = False
        ' Single quotes in the type are doubled so the value stays inside the SQL literal; for
        ' example, O'X becomes O''X.
        dt = C_Data.Table("SELECT ISNULL(IST_WALDBESITZER,0) IST_WALDBESITZER, ID_T_BAHN_KAT FROM T_KAT_ADRESS WHERE TYP='" & Replace(TypKatAdr, "'", "''") & "'")
        ' Because of the "Or True", the tab header and Bahn page appear whenever the category row
        ' exists and has an ID_T_BAHN_KAT, whatever IST_WALDBESITZER holds.
        If dt.Rows.Count > 0 _
            AndAlso (CBool(dt.Rows(0)("IST_WALDBESITZER")) = True Or True) _
            AndAlso IsDBNull(dt.Rows(0)("ID_T_BAHN_KAT")) = False Then
            xtcMain.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True
            xtpBahn.PageVisible = True
        End If

        dt = Nothing

        '--- Define on Load - Read data
        ValueData()

        ' Reads the stored record only when pEdit is False; with pEdit True the controls keep
        ' their current values.
        If pEdit = False Then RefreshData()

        ' The three sub-controls load the same contract in different modes, and Closing releases
        ' all three.
        ucBahnVersand.Run(IdVertragKopf, "VERSAND")
        ucBahnVia.Run(IdVertragKopf, "VIA")
        ucBahnEmpfangs.Run(IdVertragKopf, "EMPFANGS")


        ' Defaults are prefilled only for a new record that may be edited. Existing records keep
        ' their stored values.
        If pReadOnly = False And bolNew = True Then
            'Zuordnung Company
            Dim dtAdr As DataTable = C_Data.Table("SELECT ID, KURZ, LANG  FROM ACL WHERE ACL.ID =" & LanviVo.C_SharedData.ID_ACL)
            uchACLorg.ValueID = dtAdr.Rows(0)("ID").ToString()
            uchACLorg.Value = dtAdr.Rows(0)("KURZ").ToString()
            uchACLorg.ValueLong = dtAdr.Rows(0)("LANG").ToString()
            dtAdr = Nothing

            dt = C_Data.Table("SELECT T_KAT_ADRESS.ID_T_HABART, T_HABART.KURZ, T_HABART.LANG  FROM T_KAT_ADRESS  INNER JOIN T_HABART ON T_HABART.ID = T_KAT_ADRESS.ID_T_HABART WHERE T_KAT_ADRESS.TYP='" & Replace(TypKatAdr, "'", "''") & "'")
            If dt.Rows.Count > 0 Then
                uchHabart.ValueID = dt.Rows(0)("ID_T_HABART").ToString()
                uchHabart.Value = dt.Rows(0)("KURZ").ToString()
                uchHabart.ValueLong = dt.Rows(0)("LANG").ToString()
            End If
            dt = Nothing

            ' The integer is used as a condition, so any non-zero address id enters this branch.
            If IdAdr Then
                ' IST_AUSGANGSRECHNUNG chooses which set of address terms applies. When it is 1,
                ' the plain payment columns and ID_T_LIEFERART_VK are used; otherwise the
                ' _KREDITOR columns and ID_T_LIEFERART_EK are used.
                Dim dtAdrCustomer As DataTable = C_Data.Table("SELECT CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.ID_T_NETTOTAGE    ELSE ADR.ID_T_NETTOTAGE_KREDITOR END ID_T_NETTOTAGE," &
                "CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTO1 ELSE ADR.SKONTO1_KREDITOR END SKONTO1," &
                "CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTO2 ELSE ADR.SKONTO2_KREDITOR END SKONTO2," &
                "CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.NETTOTAGE ELSE ADR.NETTOTAGE_KREDITOR END NETTOTAGE," &
                "CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTOTAGE1 ELSE ADR.SKONTOTAGE1_KREDITOR END SKONTOTAGE1," &
                "CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTOTAGE2 ELSE ADR.SKONTOTAGE2_KREDITOR END SKONTOTAGE2," &
                "T_LIEFERART.ID ID_T_LIEFERART,T_LIEFERART.KURZ LIEFERART_KURZ,T_LIEFERART.LANG LIEFERART_LANG " &
                "FROM ADR " &
                "LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.TYP='" & Replace(TypKatAdr, "'", "''") & "' " &
                "LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN " &
                "ADR.ID_T_LIEFERART_VK ELSE ADR.ID_T_LIEFERART_EK END " &
                "WHERE ADR.ID = " & IdAdr)
                ' The payment-term id is kept in Tag so the long text can be looked up below.
                ucnNettoTage.Tag = dtAdrCustomer.Rows(0)("ID_T_NETTOTAGE").ToString()
                ucnNettoTage.Value = dtAdrCustomer.Rows(0)("NETTOTAGE").ToString()
                ucnSkontoTage1.Value = dtAdrCustomer.Rows(0)("SKONTOTAGE1").ToString()
                ucnSkontoTage2.Value = dtAdrCustomer.Rows(0)("SKONTOTAGE2").ToString()
                ucnSkonto1.Value = dtAdrCustomer.Rows(0)("SKONTO1").ToString()
                ucnSkonto2.Value = dtAdrCustomer.Rows(0)("SKONTO2").ToString()
                uchLieferart.ValueID = dtAdrCustomer.Rows(0)("ID_T_LIEFERART").ToString()
                uchLieferart.Value = dtAdrCustomer.Rows(0)("LIEFERART_KURZ").ToString()
                uchLieferart.ValueLong = dtAdrCustomer.Rows(0)("LIEFERART_LANG").ToString()
                dtAdrCustomer = Nothing

                ' The long text is cleared first so a stale description never remains when the
                ' address has no payment term.
                ucnNettoTageLong.Text = ""
                If ucnNettoTage.Tag <> "" Then
                    Dim dtLong As DataTable = C_Data.Table("SELECT T_NETTOTAGE.LANG FROM T_NETTOTAGE WHERE T_NETTOTAGE.ID = " & ucnNettoTage.Tag)
                    If dtLong.Rows.Count Then
                        ucnNettoTageLong.Text = dtLong.Rows(0)("LANG").ToString()
                    End If
                    dtLong = Nothing
                End If

                'Skonto Sperren 
                Locked_Skonto()
            End If


            'Erfüllungsort
            Dim dtTypEs As DataTable = C_Data.Table(" SELECT T_ERFUELLUNGSORT_TYP.ID," &
                    "T_ERFUELLUNGSORT_TYP.KURZ,T_ERFUELLUNGSORT_TYP.LANG, " &
                    "T_ERFUELLUNGSORT_TYP.TYP FROM T_ERFUELLUNGSORT_TYP " &
                    "WHERE ISNULL(T_ERFUELLUNGSORT_TYP.UNZULASSIG,0) = 0 AND ISNULL(T_ERFUELLUNGSORT_TYP.STANDART,0) =1 ")
            ' The first permitted row marked STANDART becomes the default place of performance.
            ' Its TYP decides whether the customer address is copied in ("ADR") or the address is
            ' cleared ("ZUGEORD").
            If dtTypEs.Rows.Count > 0 Then
                uchErfullungsort.ValueID = dtTypEs.Rows(0)("ID").ToString()
                uchErfullungsort.Value = dtTypEs.Rows(0)("KURZ").ToString()
                uchErfullungsort.ValueLong = dtTypEs.Rows(0)("LANG").ToString()
                If dtTypEs.Rows(0)("TYP").ToString() = "ADR" Then
                    PrefillKunde_ES()
                ElseIf dtTypEs.Rows(0)("TYP").ToString() = "ZUGEORD" Then
                    uchAdressES.Value = ""
                    ' Setting Value does not run the change logic here, so the handler is called
                    ' directly.
                    uchAdressES_ValueChanged()
                End If
            End If
            ' Runs whether or not a default place was found, so the field lock always matches the
            ' current type.
            LockedFields_ES()
            dtTypEs = Nothing

            'Währung

            uchWahrung.ValueFillDefault()

            uchRelTable1.ValueFillDefault()
            uchRelTable2.ValueFillDefault()
            uchRelTable3.ValueFillDefault()
            uchRelTable4.ValueFillDefault()
            uchRelTable5.ValueFillDefault()

            'Generate Number
            uctNummer.Value = c_vertrag.GenerateName(IdVertragKopf, False, uctNummer.ValueLock)


        End If

        ' Buttons are enabled for viewing and disabled while editing, which IsEditing reads back
        ' through bbiClose.
        EnableButtons(Not pEdit)

        If bolIsFirstLoad = True Then
            If bolNew = False Then
                ' The OPEN addon runs once, on the first load of an existing record only.
                ExecuteCustomAddon("OPEN")
            End If
        End If

        '--- Last StartUP
        Me.bolIsFirstLoad = False
    End Sub

    Public Sub Closing()
        ucBahnVersand.Close()
        ucBahnVia.Close()
        ucBahnEmpfangs.Close()
    End Sub

    Private Sub RefreshEingabePlicht()
        ' The settings key depends on the category, so "HOLZVERTRAGE_" plus type "KU" gives
        ' "HOLZVERTRAGE_KU".
        C_Controls.RefreshEingabePlicht(Me.Controls,
        "HOLZVERTRAGE_" & TypKatAdr, "xtpKopfdaten")
    End Sub

    ''' <summary>
    ''' Fill raw data from ValueEvent... Datas and Settings
    ''' </summary>
    Private Sub ValueData()
        C_Comm.uchSQL(uchACLorg, CalneRio.C_Uni.SQL_ACL_USER_ALL(False))

        C_Comm.uchSQL(uchWahrung, "SELECT T_WAEHRUNG.ID, " &
        "T_WAEHRUNG.KURZ, " &
        "T_WAEHRUNG.LANG, " &
        "ISNULL(T_WAEHRUNG.STANDART,0) _STANDART " &
        "FROM T_WAEHRUNG " &
        "WHERE ISNULL (T_WAEHRUNG.UNZULASSIG,0) = 0 " &
        "ORDER BY T_WAEHRUNG.LDNR")

        C_Comm.uchSQL(uchRechnungsart, "SELECT T_RECHNUNGSART.ID, " &
        "T_RECHNUNGSART.NUMMER, " &
        "T_RECHNUNGSART.LANG, " &
        "T_RECHNUNGSART.KURZ " &
        "FROM T_RECHNUNGSART WHERE ISNULL(T_RECHNUNGSART.UNZULASSIG,0) = 0 " &
        "ORDER BY T_RECHNUNGSART.LDNR")


        C_Comm.uchSQL(uchLieferart, "SELECT T_LIEFERART.ID," &
        "T_LIEFERART.KURZ,T_LIEFERART.LANG " &
        "FROM T_LIEFERART " &
        "WHERE T_LIEFERART.UNZULASSIG = 0 AND " &
        "T_LIEFERART.IST_VK = CASE WHEN (SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE " & If(bolNew = True, " T_KAT_ADRESS.TYP='" & Replace(TypKatAdr, "'", "''") & "' ", " T_KAT_ADRESS.ID IN (SELECT ID_T_KAT_ADRESS FROM VERTRAG_KOPF WHERE ID = " & IdVertragKopf & ") ") & " ) = 1 THEN  1  ELSE T_LIEFERART.IST_VK  END " &
        "AND T_LIEFERART.IST_EK = CASE WHEN (SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE " & If(bolNew = True, " T_KAT_ADRESS.TYP='" & Replace(TypKatAdr, "'", "''") & "' ", " T_KAT_ADRESS.ID IN (SELECT ID_T_KAT_ADRESS FROM VERTRAG_KOPF WHERE ID = " & IdVertragKopf & ") ") & " ) = 1 THEN   T_LIEFERART.IST_EK ELSE  1 END ORDER BY T_LIEFERART.LDNR")


        C_Comm.uchSQL(uchHabart, "SELECT T_HABART.ID, " &
        "T_HABART.KURZ, " &
        "T_HABART.LANG " &
        "FROM T_HABART WHERE T_HABART.UNZULASSIG = 0 " &
        "ORDER BY T_HABART.LDNR")

        ' The "0" prefix keeps the SQL valid, since id 12 yields "ID =012", read as 12. A new
        ' record gives "00", which matches no contract.
        C_Comm.uchSQL(uchAdrAnsprechKU, "SELECT ADR.ID, " &
        "ADR.NUMMER, " &
        "ADR.KURZBEZEICHNUNG  " &
        "FROM VERTRAG_KOPF   " &
        "INNER JOIN ADR_ANSPRECH ON ADR_ANSPRECH.ID_ADR = VERTRAG_KOPF.ID_ADR_KU  " &
        "LEFT JOIN ADR ON ADR.ID= ADR_ANSPRECH.ID_ADR_ANSPP  " &
        "WHERE ISNULL(ADR.UNZULASSIG,0) = 0 AND VERTRAG_KOPF.ID =0" & IdVertragKopf)


        C_Comm.uchSQL(uchErfullungsort, "Select T_ERFUELLUNGSORT_TYP.ID, " &
        "T_ERFUELLUNGSORT_TYP.KURZ, " &
        "T_ERFUELLUNGSORT_TYP.LANG FROM T_ERFUELLUNGSORT_TYP " &
        "WHERE ISNULL(T_ERFUELLUNGSORT_TYP.UNZULASSIG, 0) = 0 " &
        "ORDER BY T_ERFUELLUNGSORT_TYP.LDNR")

        C_Comm.uchSQL(uchNationenES, "SELECT T_NATIONEN.ID, " &
        "T_NATIONEN.KURZ_NATIO, " &
        "T_NATIONEN.LANG FROM T_NATIONEN " &
        "WHERE T_NATIONEN.UNZULASSIG=0 " &
        "ORDER BY T_NATIONEN.LDNR")

        ' Lists the storage places of the address resolved in Run, so IdAdr must be set before
        ' ValueData is called.
        C_Comm.uchSQL(uchLagerplatzES, " SELECT  ADR_LAGERPLATZ.ID, ADR_LAGERPLATZ.LAGERNAME," &
                      "ADR.NUMMER, ADR.KURZBEZEICHNUNG  FROM ADR INNER JOIN  ADR_LAGERPLATZ ON ADR.ID = ADR_LAGERPLATZ.ID_ADR " &
                      " WHERE ADR_LAGERPLATZ.UNZULASSIG = 0 AND ADR.ID =   0" & IdAdr)

        C_Comm.uchSQL(uchLanguage, CalneRio.C_Uni.SQL_Language())
        '--- EH
        C_Comm.uchSQL(uchEinheitTransport, "SELECT T_ME.ID, " &
                        "T_ME.KURZ," &
                        "T_ME.LANG FROM T_ME " &
                        "WHERE ISNULL(T_ME.UNZULASSIG,0)=0 " &
                        "ORDER BY T_ME.LDNR")
        '--- Transportmittle
        C_Comm.uchSQL(uchTransportmittel, "SELECT T_TRANSPORTMITTEL.ID," &
                        "T_TRANSPORTMITTEL.KURZ," &
                        "T_TRANSPORTMITTEL.LANG FROM T_TRANSPORTMITTEL " &
                        "WHERE T_TRANSPORTMITTEL.UNZULASSIG=0 " &
                        "ORDER BY T_TRANSPORTMITTEL.LDNR")

        '--- ID_HOLZLAGER
        C_Comm.uchSQL(uchLager, "SELECT ID,NUMMER FROM HOLZLAGER ORDER BY NUMMER")

        ' Defaults to the user's shared ACL and is replaced by the contract's own ACL when an id
        ' is present.
        Dim IdACL = LanviVo.C_SharedData.ID_ACL

        If IdVertragKopf Then
            Dim dtAcl = C_Data.Table("SELECT ID_ACL FROM VERTRAG_KOPF WHERE ID = " & IdVertragKopf)
            ' Prefixing "0" turns an empty ID_ACL into "0" and turns 7 into "07".
            IdACL = "0" & dtAcl.Rows(0)("ID_ACL").ToString()
            dtAcl = Nothing
        End If

        ' Offers only orders with no DATUM_ABSCHLIESEN, narrowed by the ACL clause built from
        ' IdACL.
        C_Comm.uchSQL(uchAuftrag, "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG " &
                      "FROM AUFTRAG_KOPF WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " &
                      C_Selection.ACL("AUFTRAG_KOPF", IdACL) &
                      " ORDER BY AUFTRAG_KOPF.NUMMER")
    End Sub

End Class
