' Shows and edits the wage data of one address, backed by its ADR_ARB_LOHN row. Run sets up
' localized strings, ribbon actions and lookup lists, then RefreshLohn reads every field from
' midetor_ADR_ARB_LOHN_SEL for today's date. EnableButtons switches between view mode (True) and
' edit mode (False), and IsEditMode reads that state back from the save button. ActionEdit enters
' edit mode; ActionSave validates, creates the row if needed, writes the editable fields and
' returns to view mode. The balance and dated values are not written by ActionSave: their buttons
' open F_Adr_Arb_Lohn_Daten, after which only those fields are reloaded.
Imports LanviVo.C_SharedData
Imports DorlaVex.C_Data
Imports LanviVo.C_Comm
Imports JalviVia.C_Layout
Imports MidetorLocCore.C_Loc
Imports MidetorNGgen
Imports LanreTo
Imports Microsoft.Data.SqlClient
Imports LanviVo

Partial Public Class ucAdrTabLohn
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Raised at the very end of a successful ActionSave with the wage row ID, after the tab is
    ''' already back in view mode and reloaded.
    ''' </summary>
    Public Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick

    '--> alle Parameter welche Form + Produkt zu offen machen mir fähnlich

    Sub New(ByVal pfrmParameter As C_AdrFormParameter)
        'Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.frmParameter = pfrmParameter
        ' The rights node makes the tab read-only for the user; IsReadOnly also combines this with
        ' the main form's read-only flag.
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_LOHN")
    End Sub

    ''' <summary>
    ''' The address whose wage data the tab shows; every query, insert and update below is keyed by
    ''' it.
    ''' </summary>
    Private _Id_Adr As Integer = 0
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(ByVal value As Integer)
            _Id_Adr = value
        End Set
    End Property

    ''' <summary>
    ''' The tab's item is the address itself, so this always equals IdAdr.
    ''' </summary>
    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            Return IdAdr
        End Get
    End Property


    ''' <summary>
    ''' Starts from the rights node in the constructor; the setter only changes this part of the
    ''' read-only state.
    ''' </summary>
    Private _IsReadOnly As Boolean = False
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            '--> bei ReadOnly
            If frmParameter.IsReadOnlyMain Or _IsReadOnly Then
                Return True
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    Private _AdrTab As String = ""
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(ByVal value As String)
            _AdrTab = value
        End Set
    End Property

    ''' <summary>
    ''' ActionSave sets this to True once it has written data; no method here clears it.
    ''' </summary>
    Private _IsChanged As Boolean = False
    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    ''' <summary>
    ''' EnableButtons(False) enables the save button, so this is True exactly while the tab is in
    ''' edit mode.
    ''' </summary>
    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            Return bbiSpeichern.Enabled
        End Get
    End Property

    Public Sub Run() Implements IAdrTabControls.Run
        ' Run sets up the tab in a fixed order: localized strings, custom ribbon actions,
        ' required-field marks, report list, lookup lists, data, then view mode and the saved
        ' layout.
        Call MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucAdrTabLohn", True)

        '--> initialize Custom Action
        Dim FormAction As New C_FormAction(Me, "F_Adresse")
        FormAction.InitCustomActionMenu()

        ' The lambda reads IdAdr when the action runs, not now, so a later change of address is
        ' still picked up.
        FormAction.CustomRibbonAction("ADR_TAB_LOHN", Function() IdAdr)

        ' After an add-on has run, GetLockedFields reloads the whole tab from the database.
        AddHandler FormAction.ActionAfterAddonExecuted, AddressOf GetLockedFields


        Call C_Adr.RefreshEingabePlicht(Me.IdAdr, frmParameter.AdrKatTyp, Me)
        Call C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)
        ' The lookup lists are filled before RefreshData assigns the stored IDs to them.
        Call ValueData()

        Call RefreshData(frmParameter.ID_Item)

        Call EnableButtons(True)

        Call LanviVo.C_Position.LoadUctDX(Me)
    End Sub

    Public Sub EnableButtons(ByVal Value As Boolean) Implements IAdrTabControls.EnableButtons
        ' Value True means view mode; the controls in gcLohnControls receive the opposite flag, so
        ' they follow edit mode.
        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcLohnControls)

        bbiBearbeiten.Enabled = Value
        ' Save, save-and-close and cancel are enabled only in edit mode; IsEditMode and the
        ' save-and-close handler both depend on this.
        bbiSpeichern.Enabled = Not Value
        bbiSpeichernClose.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiInfo.Enabled = Value
        bbiAlert.Enabled = Value

        bbiAusdruck.Enabled = Value
        ' The ADR01 report item stays hidden in both modes.
        bbiR_ADR01.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        ' The special-actions group is shown only when the alert item is visible.
        rpgSpecialAktionen.Visible = (bbiAlert.Visibility = DevExpress.XtraBars.BarItemVisibility.Always)

        bbiClose.Enabled = Value
        If Value Then
            rcAdr.Focus()
        End If

        '--> Ribbon Sichtbarkeit setzen wenn Aktion verboten.
        Call C_Menu.SetRibbonObjectVisibility(rcAdr)

        ' Fires on every mode switch, after the ribbon visibility has been set.
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")   '--> Enable / Disable der Menüs
    End Sub

    ''' <summary>
    ''' The IdItem argument is not used: the row is always read for IdAdr, so callers may pass 0.
    ''' </summary>
    Public Sub RefreshData(ByVal IdItem As Integer) Implements IAdrTabControls.RefreshData
        RefreshLohn(False)
    End Sub

    ''' <summary>
    ''' With onlyLockedFields True, only the fields from the balances down are reloaded, so unsaved
    ''' edits in the editable fields above them are kept.
    ''' </summary>
    Public Sub RefreshLohn(ByVal onlyLockedFields As Boolean)
        Dim strSQL As String = "midetor_ADR_ARB_LOHN_SEL"
        Dim Komm As DataRow

        ' The procedure is read for today's date and is expected to return a row; the code reads
        ' Rows(0) without checking.
        Komm = Table(strSQL, New SqlParameter() {ParBindInt32("ID_ADR", IdAdr), ParBindDate("BuchungsDatum", Now.Date)}).Rows(0)
        If onlyLockedFields = False Then
            ' An empty ID (DBNull) becomes 0, meaning the address has no wage row yet; ActionSave
            ' then inserts one.
            Id_Adr_Lohn = CInt(IIf(Komm("ID").ToString() = "", 0, Komm("ID").ToString()))
            ucdLohnEintritt.Value = Komm("DATUM_EINTRITT")
            ucdLohnAustritt.Value = Komm("DATUM_AUSTRITT")
            ucdFreiDatumLohn1.Value = Komm("FREIDATUM1")
            ucdFreiDatumLohn2.Value = Komm("FREIDATUM2")
            ucdFreiDatumLohn3.Value = Komm("FREIDATUM3")
            ucdFreiDatumLohn4.Value = Komm("FREIDATUM4")
            ucdFreiDatumLohn5.Value = Komm("FREIDATUM5")

            uctFreiTextLohn1.Value = Komm("FREITEXT1").ToString()
            uctFreiTextLohn2.Value = Komm("FREITEXT2").ToString()
            uctFreiTextLohn3.Value = Komm("FREITEXT3").ToString()
            uctFreiTextLohn4.Value = Komm("FREITEXT4").ToString()
            uctFreiTextLohn5.Value = Komm("FREITEXT5").ToString()

            ucnFreiNumLohn1.Value = Komm("FREINUM1").ToString()
            ucnFreiNumLohn2.Value = Komm("FREINUM2").ToString()
            ucnFreiNumLohn3.Value = Komm("FREINUM3").ToString()
            ucnFreiNumLohn4.Value = Komm("FREINUM4").ToString()
            ucnFreiNumLohn5.Value = Komm("FREINUM5").ToString()
            ucnFreiNumLohn6.Value = Komm("FREINUM6").ToString()
            ucnFreiNumLohn7.Value = Komm("FREINUM7").ToString()
            ucnFreiNumLohn8.Value = Komm("FREINUM8").ToString()
            ucnFreiNumLohn9.Value = Komm("FREINUM9").ToString()
            ucnFreiNumLohn10.Value = Komm("FREINUM10").ToString()

            ' The check reads as (text = "") = False, so a DBNull value gives "" and leaves the
            ' box unchecked, while 1 or True checks it.
            uccFreiAuswahlLohn1.ValueChecked = CBool(If(Komm("FREIBIT1").ToString() = "" = False, CBool(Komm("FREIBIT1")), False))
            uccFreiAuswahlLohn2.ValueChecked = CBool(If(Komm("FREIBIT2").ToString() = "" = False, CBool(Komm("FREIBIT2")), False))
            uccFreiAuswahlLohn3.ValueChecked = CBool(If(Komm("FREIBIT3").ToString() = "" = False, CBool(Komm("FREIBIT3")), False))
            uccFreiAuswahlLohn4.ValueChecked = CBool(If(Komm("FREIBIT4").ToString() = "" = False, CBool(Komm("FREIBIT4")), False))
            uccFreiAuswahlLohn5.ValueChecked = CBool(If(Komm("FREIBIT5").ToString() = "" = False, CBool(Komm("FREIBIT5")), False))

            uchAclZeit.ValueID = Komm("ID_ACL_ZEIT").ToString()
            uchAclZeit.Value = Komm("ACL_ZEITKURZ").ToString()
            uchAclZeit.ValueLong = Komm("ACL_ZEITLANG").ToString()
            uccKommenGehen.ValueChecked = CBool(If(Komm("KOMMEN_GEHEN").ToString() = "" = False, CBool(Komm("KOMMEN_GEHEN")), False))
            uccSaldoKommenGehen.ValueChecked = CBool(If(Komm("SALDO_KOMMEN_GEHEN").ToString() = "" = False, CBool(Komm("SALDO_KOMMEN_GEHEN")), False))
        End If
        ' From here on the fields are reloaded in both modes; except for the five related tables,
        ' ActionSave does not write them.
        ucnFerienGutHaben.Value = Komm("ADR_ARB_LOHN_FERIENGUT_GUTHABEN").ToString()
        ucdFerienGutHaben.Value = Komm("DATUM_FERIEN")

        ucnUeberzeit.Value = Komm("ADR_ARB_LOHN_UEBERZEIT_GUTHABEN").ToString()
        ucdUeberzeit.Value = Komm("DATUM_UEBERZEIT")

        ucnDienstAltersGeschenk.Value = Komm("ADR_ARB_LOHN_DIENSTALTGESCHENK_GUTHABEN").ToString()
        ucdDienstAltersGeschenk.Value = Komm("DATUM_DIENSTALTGESCHENK")

        ucnFreiGutHaben1.Value = Komm("ADR_ARB_LOHN_FREI_GUTHABEN_1_GUTHABEN").ToString()
        ucdFreiGutHaben1.Value = Komm("ADR_ARB_LOHN_FREI_GUTHABEN_1_DATUM_FREI_GUTHABEN")

        ucnFreiGutHaben2.Value = Komm("ADR_ARB_LOHN_FREI_GUTHABEN_2_GUTHABEN").ToString()
        ucdFreiGutHaben2.Value = Komm("ADR_ARB_LOHN_FREI_GUTHABEN_2_DATUM_FREI_GUTHABEN")

        ucnSollStundenFaktor.Value = Komm("FAKTOR").ToString()
        ucdSollStundenFaktorVon.Value = Komm("ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_DATUM_VON")
        ucdSollStundenFaktorBis.Value = Komm("ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_DATUM_BIS")

        uchLohngruppe.ValueID = Komm("ID_T_KLR_MITARBEIT_FUNKT").ToString()
        uchLohngruppe.Value = Komm("T_KLR_MITARBEIT_FUNKT_NUMMER").ToString()
        uchLohngruppe.ValueLong = Komm("T_KLR_MITARBEIT_FUNKT_LANG").ToString()

        ucdLohngruppeVon.Value = Komm("ADR_ARB_LOHN_LOHNGRUPPE_DATUM_VON")
        ucdLohngruppeBis.Value = Komm("ADR_ARB_LOHN_LOHNGRUPPE_DATUM_BIS")
        ucnKostenSatz.Value = Komm("ADR_ARB_LOHN_LOHNGRUPPE_KOSTENSATZ").ToString()

        uchArtikel.ValueID = Komm("ID_WARENKATALOG").ToString()
        uchArtikel.Value = Komm("WARENKATALOG_NUMMER").ToString()
        uchArtikel.ValueLong = Komm("WARENKATALOG_LANG").ToString()

        ucnFreiWert1.Value = Komm("ADR_ARB_LOHN_FREI_WERT_1_WERT").ToString()
        ucdFreiWertVon1.Value = Komm("ADR_ARB_LOHN_FREI_WERT_1_DATUM_VON")
        ucdFreiWertBis1.Value = Komm("ADR_ARB_LOHN_FREI_WERT_1_DATUM_BIS")

        ucnFreiWert2.Value = Komm("ADR_ARB_LOHN_FREI_WERT_2_WERT").ToString()
        ucdFreiWertVon2.Value = Komm("ADR_ARB_LOHN_FREI_WERT_2_DATUM_VON")
        ucdFreiWertBis2.Value = Komm("ADR_ARB_LOHN_FREI_WERT_2_DATUM_BIS")

        ucnFreiWert3.Value = Komm("ADR_ARB_LOHN_FREI_WERT_3_WERT").ToString()
        ucdFreiWertVon3.Value = Komm("ADR_ARB_LOHN_FREI_WERT_3_DATUM_VON")
        ucdFreiWertBis3.Value = Komm("ADR_ARB_LOHN_FREI_WERT_3_DATUM_BIS")

        uchRelTable1.ValueID = Komm("T_RELTABLE1_ID").ToString()
        uchRelTable1.Value = Komm("T_RELTABLE1_KURZ").ToString()
        uchRelTable1.ValueLong = Komm("T_RELTABLE1_LANG").ToString()

        uchRelTable2.ValueID = Komm("T_RELTABLE2_ID").ToString()
        uchRelTable2.Value = Komm("T_RELTABLE2_KURZ").ToString()
        uchRelTable2.ValueLong = Komm("T_RELTABLE2_LANG").ToString()

        uchRelTable3.ValueID = Komm("T_RELTABLE3_ID").ToString()
        uchRelTable3.Value = Komm("T_RELTABLE3_KURZ").ToString()
        uchRelTable3.ValueLong = Komm("T_RELTABLE3_LANG").ToString()

        uchRelTable4.ValueID = Komm("T_RELTABLE4_ID").ToString()
        uchRelTable4.Value = Komm("T_RELTABLE4_KURZ").ToString()
        uchRelTable4.ValueLong = Komm("T_RELTABLE4_LANG").ToString()

        uchRelTable5.ValueID = Komm("T_RELTABLE5_ID").ToString()
        uchRelTable5.Value = Komm("T_RELTABLE5_KURZ").ToString()
        uchRelTable5.ValueLong = Komm("T_RELTABLE5_LANG").ToString()
    End Sub

    Sub ValueData() Implements IAdrTabControls.ValueData
        ' Only ACL entries whose UNZULASSIG flag is 0 are offered.
        Call uchSQL(uchAclZeit, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ACL.UNZULASSIG=0 ORDER BY ACL.KURZ")

        ' Each related-table lookup lists the entries whose type is configured in EINST_REL_POS
        ' for module ADR_LOHN at positions 1 to 5. Entries whose UNZULASSIG flag is set are left
        ' out, and the list is ordered by LDNR.
        uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR_LOHN' AND POS = 1) ORDER BY T_RELTABLE.LDNR")
        uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR_LOHN' AND POS = 2) ORDER BY T_RELTABLE.LDNR")
        uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR_LOHN' AND POS = 3) ORDER BY T_RELTABLE.LDNR")
        uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR_LOHN' AND POS = 4) ORDER BY T_RELTABLE.LDNR")
        uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR_LOHN' AND POS = 5) ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Discards the edits by reloading the stored values after returning to view mode.
    ''' </summary>
    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        EnableButtons(True)
        RefreshData(0)
    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        Return True
    End Function

    ''' <summary>
    ''' ID of the wage row, or 0 while none exists; RefreshLohn sets it, and ActionSave fills it
    ''' with the new ID after an insert.
    ''' </summary>
    Dim Id_Adr_Lohn As Integer = 0

    ''' <summary>
    ''' Returns the wage row ID on success and 0 whenever it stops early, which leaves the tab in
    ''' edit mode.
    ''' </summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        If ValidateChildren() = False Then Return 0
        ' Stops when a required field in gcLohnControls is empty.
        If LanviVo.C_Layout.RequiredCheckDX("", gcLohnControls) = False Then Return 0

        If Id_Adr_Lohn = 0 Then
            ' The insert procedure returns the new row ID in the first column of its first row;
            ' this is done only once per address.
            Id_Adr_Lohn = Table("midetor_ADR_ARB_LOHN_INS", New SqlParameter() {ParBindInt32("ID_ADR", IdAdr), ParBindInt32("ID_USERS", ID_User)}).Rows(0)(0)
        End If

        ' Writes each column from its control, keyed by ID_ADR rather than by the row ID. Lookups
        ' pass their ValueID string, not the control.
        Call LanviVo.C_Layout.ExecuteFormatSQL("ADR_ARB_LOHN", "ID_ADR", IdAdr, _
            New Object(,) _
            {
                {"DATUM_EINTRITT", ucdLohnEintritt},
                {"DATUM_AUSTRITT", ucdLohnAustritt},
                {"FREIDATUM1", ucdFreiDatumLohn1},
                {"FREIDATUM2", ucdFreiDatumLohn2},
                {"FREIDATUM3", ucdFreiDatumLohn3},
                {"FREIDATUM4", ucdFreiDatumLohn4},
                {"FREIDATUM5", ucdFreiDatumLohn5},
                {"FREITEXT1", uctFreiTextLohn1},
                {"FREITEXT2", uctFreiTextLohn2},
                {"FREITEXT3", uctFreiTextLohn3},
                {"FREITEXT4", uctFreiTextLohn4},
                {"FREITEXT5", uctFreiTextLohn5},
                {"FREINUM1", ucnFreiNumLohn1},
                {"FREINUM2", ucnFreiNumLohn2},
                {"FREINUM3", ucnFreiNumLohn3},
                {"FREINUM4", ucnFreiNumLohn4},
                {"FREINUM5", ucnFreiNumLohn5},
                {"FREINUM6", ucnFreiNumLohn6},
                {"FREINUM7", ucnFreiNumLohn7},
                {"FREINUM8", ucnFreiNumLohn8},
                {"FREINUM9", ucnFreiNumLohn9},
                {"FREINUM10", ucnFreiNumLohn10},
                {"FREIBIT1", uccFreiAuswahlLohn1},
                {"FREIBIT2", uccFreiAuswahlLohn2},
                {"FREIBIT3", uccFreiAuswahlLohn3},
                {"FREIBIT4", uccFreiAuswahlLohn4},
                {"FREIBIT5", uccFreiAuswahlLohn5},
                {"ID_ACL_ZEIT", uchAclZeit.ValueID},
                {"KOMMEN_GEHEN", uccKommenGehen},
                {"SALDO_KOMMEN_GEHEN", uccSaldoKommenGehen},
                {"ID_T_RELTABLE1", uchRelTable1.ValueID},
                {"ID_T_RELTABLE2", uchRelTable2.ValueID},
                {"ID_T_RELTABLE3", uchRelTable3.ValueID},
                {"ID_T_RELTABLE4", uchRelTable4.ValueID},
                {"ID_T_RELTABLE5", uchRelTable5.ValueID}
            })

        '--> damit die INSERTED-Tabelle einen Record hat, nächstes Update für Speicherdatum - Adressdaten
        ExecuteSQL(" UPDATE ADR SET  DATUM_ANDERUNG_SUBDATA  = GETDATE()  WHERE ID = " & IdAdr)

        ' Set before the custom check, because the data is already written even if that check
        ' fails.
        _IsChanged = True

        ' If the custom save check fails, the method returns 0 with the data already stored and
        ' the tab still in edit mode.
        If Not C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) Then
            Return 0
        End If

        ' View mode plus a full reload show the values as the database now holds them.
        EnableButtons(True)
        RefreshData(0)

        ' The SAVE add-on runs after the reload, on the saved data.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", Nothing)

        RaiseEvent OnButtonSaveClick(Id_Adr_Lohn)

        Return Id_Adr_Lohn
    End Function


    Public Function ActionEdit(ByVal isNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        ' Read-only covers both the rights node and the main form flag.
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ReadOnly, "", "")
            Return False
        End If

        ' A custom check can refuse editing before any mode change happens.
        If Not C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) Then
            Return False
        End If

        ' The EDIT add-on runs before the controls are unlocked.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", Nothing)

        EnableButtons(False)

        ' Without a wage row, the time ACL is preset from the ACL in the address's ID_ACL_ORG
        ' column; the address field is left empty when there is none.
        If Id_Adr_Lohn = 0 Then
            Dim Komm As Data.DataTable
            Komm = Table("SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL INNER JOIN ADR ON ADR.ID_ACL_ORG = ACL.ID WHERE ADR.ID = 0" & IdAdr)
            If Komm.Rows.Count > 0 Then
                uchAclZeit.ValueID = Komm.Rows(0)("ID").ToString()
                uchAclZeit.Value = Komm.Rows(0)("KURZ").ToString()
                uchAclZeit.ValueLong = Komm.Rows(0)("LANG").ToString()
            End If
            Komm = Nothing
        End If

        '--> Eingabemaske setzen
        ucdLohnEintritt.Focus()

        Return True
    End Function

    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        Return False
    End Function

    Private Sub sbFerienGutHaben_Click(sender As Object, e As EventArgs) Handles sbFerienGutHaben.Click
        RunLohnDaten("xtpFerienguthaben")
    End Sub

    Private Sub sbUeberzeit_Click(sender As Object, e As EventArgs) Handles sbUeberzeit.Click
        RunLohnDaten("xtpUberzeit")
    End Sub

    Private Sub sbDienstAltersGeschenk_Click(sender As Object, e As EventArgs) Handles sbDienstAltersGeschenk.Click
        RunLohnDaten("xtpDienstaltersgeschenk")
    End Sub

    Private Sub sbFreiGutHaben1_Click(sender As Object, e As EventArgs) Handles sbFreiGutHaben1.Click
        RunLohnDaten("xtpVonDatumFrei1")
    End Sub

    Private Sub sbFreiGutHaben2_Click(sender As Object, e As EventArgs) Handles sbFreiGutHaben2.Click
        RunLohnDaten("xtpVonDatumFrei2")
    End Sub

    Private Sub sbSollStundenFaktor_Click(sender As Object, e As EventArgs) Handles sbSollStundenFaktor.Click
        RunLohnDaten("xtpSollstundenfaktor")
    End Sub

    Private Sub sbLohnGruppe_Click(sender As Object, e As EventArgs) Handles sbLohnGruppe.Click
        RunLohnDaten("xtpLohngruppe")
    End Sub

    Private Sub sbFreiWert1_Click(sender As Object, e As EventArgs) Handles sbFreiWert1.Click
        RunLohnDaten("xtpVonBisDatumFrei1")
    End Sub

    Private Sub sbFreiWert2_Click(sender As Object, e As EventArgs) Handles sbFreiWert2.Click
        RunLohnDaten("xtpVonBisDatumFrei2")
    End Sub

    Private Sub sbFreiWert3_Click(sender As Object, e As EventArgs) Handles sbFreiWert3.Click
        RunLohnDaten("xtpVonBisDatumFrei3")
    End Sub

    Private Sub RunLohnDaten(param As String)
        Dim _frm As New F_Adr_Arb_Lohn_Daten
        ' If the dialog reports a change, only the fields below the balances are reloaded, so an
        ' edit in progress keeps its unsaved values.
        If _frm.Run(IsReadOnly, IdAdr, param) = True Then RefreshLohn(True)
        _frm.Dispose()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' A successful ActionSave calls EnableButtons(True), which disables save, so the tab
        ' closes only after a successful save.
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Enabled = False Then bbiClose.PerformClick()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
        ' ActionEditCancel has already restored view mode and data before the listeners are told.
        RaiseEvent OnButtonCancelEditClick()
    End Sub


    ''' <summary>After a custom add-on ran, the tab reloads its data, which the add-on may have changed.</summary>
    Private Sub GetLockedFields(ByVal AddonID As Integer)
        ' RefreshData ignores its argument and does a full reload, so any unsaved edits are
        ' replaced as well.
        RefreshData(IdItem)
    End Sub
End Class
