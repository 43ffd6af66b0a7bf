' Loads, defaults and locks the header fields of one offer record (ANGEBOT_KOPF) and switches the
' page between viewing and editing. Run is the entry point: it stores the record ID and mode
' flags, marks required fields through RefreshEingabePlicht, calls ValueData, and reads the stored
' row through RefreshData. For a new record it then fills empty fields from the linked contract,
' the customer address and the standard rows of the lookup tables, and it looks up the payment
' type from the customer. EnableButtons runs last. ID_Kopf must be set before any query runs,
' because every query here filters on it, and the flags bolNew, bolChange and bolReadOnly decide
' what EnableButtons unlocks.
Imports Microsoft.Data.SqlClient
Imports LanviVo.C_SharedData
Imports CalbeTra
Imports JalviVia
Imports DorlaVex

Partial Public Class ucAngebotKopf_edit
    Inherits BaseWizzardPage

    ''' <summary>
    ''' Chains to the parameterless constructor so InitializeComponent runs before isWizard is
    ''' stored; EnableButtons later hides rpgClose when isWizard is True.
    ''' </summary>
    Public Sub New(pIsWizard As Boolean)
        Me.New()
        Me.isWizard = pIsWizard
    End Sub

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Private bolGoNextStepWizard As Boolean = False
    ''' <summary>
    ''' Loaded once per instance and read by the keys "823" and "824"; the full text becomes the
    ''' netto/brutto ValueLong and its first character becomes the short Value.
    ''' </summary>
    Private ColString As Collection = WfpLocCore.C_Loc.LoadColString(0, "823,824", "")

    Public ReadOnly Property IsGoNextStepWizard As Boolean
        Get
            Return bolGoNextStepWizard
        End Get
    End Property

    Public ReadOnly Property IsChanged As Boolean
        Get
            Return bolChange
        End Get
    End Property

    ''' <summary>
    ''' Derived from bbiClose, which EnableButtons enables only in view mode, so after
    ''' EnableButtons(False) this returns True.
    ''' </summary>
    Public ReadOnly Property IsEditing As Boolean
        Get
            Return Not Me.bbiClose.Enabled
        End Get
    End Property

    Public ReadOnly Property IsWeiter As Boolean
        Get
            Return bolWeiter
        End Get
    End Property

    ''' <summary>
    ''' _bolEdit True opens the page straight into edit mode via EnableButtons(False). When _bolEdit
    ''' is True and the record is not new, RefreshData is skipped and the controls keep their
    ''' current contents.
    ''' </summary>
    Public Sub Run(ByRef _ID_Kopf As Integer, _bolReadOnly As Boolean, _bolEdit As Boolean, _bolNew As Boolean)
        Me.ID_Kopf = _ID_Kopf
        bolReadOnly = _bolReadOnly
        bolChange = False
        bolNew = _bolNew
        bolWeiter = False
        ' All mode flags are reset on every call so that state from an earlier Run on the same
        ' control cannot carry over.
        bolLoad = False

        ' Needs ID_Kopf, so it must come after the assignment above.
        RefreshEingabePlicht()

        ValueData()
        ' Single-line If: only RefreshData is conditional. The bolNew block below and the
        ' payment-type lookup after it do not depend on _bolEdit.
        If (Not _bolEdit) Or bolNew Then RefreshData()

            ' Payment terms are filled in a fixed order of precedence: contract first, then
            ' customer address, then the standard T_NETTOTAGE row. Each later source is used only
            ' while NettoTage, SkontoTage1 and SkontoTage2 are all still empty.
            If bolNew Then
                'Rechnungsart
                Dim tblRech As DataTable = C_Data.Table("SELECT T_RECHNUNGSART.ID,T_RECHNUNGSART.NUMMER,T_RECHNUNGSART.LANG, " _
                                                           & " VERTRAG_KOPF.SKONTO1,VERTRAG_KOPF.SKONTO2, VERTRAG_KOPF.NETTOTAGE, VERTRAG_KOPF.SKONTOTAGE1, VERTRAG_KOPF.SKONTOTAGE2 FROM VERTRAG_KOPF " _
                                                           & " LEFT JOIN T_RECHNUNGSART ON T_RECHNUNGSART.ID = VERTRAG_KOPF.ID_T_RECHNUNGSART " _
                                                           & " LEFT JOIN ANGEBOT_KOPF ON ANGEBOT_KOPF.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID " _
                                                           & " WHERE ANGEBOT_KOPF.ID = " & ID_Kopf)
                ' The WHERE on ANGEBOT_KOPF.ID returns no row when the offer has no contract, and
                ' then these fields keep their values.
                If tblRech.Rows.Count > 0 Then
                    Me.uchRechnungsart.ValueID = tblRech.Rows(0).Item("ID").ToString
                    Me.uchRechnungsart.Value = tblRech.Rows(0).Item("NUMMER").ToString
                    Me.uchRechnungsart.ValueLong = tblRech.Rows(0).Item("LANG").ToString
                    Me.ucnSkonto1.Value = tblRech.Rows(0).Item("SKONTO1").ToString
                    Me.ucnSkonto2.Value = tblRech.Rows(0).Item("SKONTO2").ToString
                    Me.ucnNettoTage.Value = tblRech.Rows(0).Item("NETTOTAGE").ToString
                    Me.ucnSkontoTage1.Value = tblRech.Rows(0).Item("SKONTOTAGE1").ToString
                    Me.ucnSkontoTage2.Value = tblRech.Rows(0).Item("SKONTOTAGE2").ToString
                End If
                tblRech = Nothing

                'Kat Preise
                Dim tblPreise As DataTable = C_Data.Table("SELECT ADR.NETTOTAGE, ADR.SKONTOTAGE1, ADR.SKONTOTAGE2, ADR.SKONTO1, ADR.SKONTO2, ADR.ID_T_KAT_PREISE, T_KAT_PREISE.KURZ AS T_KAT_PREISE_KURZ, T_KAT_PREISE.LANG AS T_KAT_PREISE_LANG FROM ADR" _
                                          & " LEFT JOIN ANGEBOT_KOPF ON ANGEBOT_KOPF.ID_ADR_KU = ADR.ID LEFT JOIN T_KAT_PREISE ON T_KAT_PREISE.ID = ADR.ID_T_KAT_PREISE WHERE ANGEBOT_KOPF.ID = " & ID_Kopf)

                If tblPreise.Rows.Count > 0 Then
                    ' Example: the contract supplied NETTOTAGE "30", so the address terms are
                    ' skipped, but the price category below is still taken from the address.
                    If ucnNettoTage.Value = "" And ucnSkontoTage1.Value = "" And ucnSkontoTage2.Value = "" Then

                        ucnSkonto1.Value = tblPreise.Rows(0).Item("SKONTO1").ToString
                        ucnSkonto2.Value = tblPreise.Rows(0).Item("SKONTO2").ToString
                        ucnNettoTage.Value = tblPreise.Rows(0).Item("NETTOTAGE").ToString
                        ucnSkontoTage1.Value = tblPreise.Rows(0).Item("SKONTOTAGE1").ToString
                        ucnSkontoTage2.Value = tblPreise.Rows(0).Item("SKONTOTAGE2").ToString

                    End If
                    ' The price category always comes from the customer address, whether or not
                    ' the address terms were used.
                    Me.uchKatPreise.ValueID = tblPreise.Rows(0).Item("ID_T_KAT_PREISE").ToString
                    Me.uchKatPreise.Value = tblPreise.Rows(0).Item("T_KAT_PREISE_KURZ").ToString
                    Me.uchKatPreise.ValueLong = tblPreise.Rows(0).Item("T_KAT_PREISE_LANG").ToString
                End If
                tblPreise = Nothing

                ' Only used when neither the stored row nor the contract gave an invoice type. If
                ' several rows are flagged STANDART and not UNZULASSIG, the first row returned is
                ' taken.
                If Me.uchRechnungsart.ValueID = "" Then
                    Dim tblDef As DataTable = C_Data.Table(" SELECT T_RECHNUNGSART.ID,T_RECHNUNGSART.NUMMER,T_RECHNUNGSART.LANG " _
                          & "FROM T_RECHNUNGSART WHERE ISNULL(T_RECHNUNGSART.UNZULASSIG,0) = 0 AND ISNULL(T_RECHNUNGSART.STANDART,0) =1 ")
                    If tblDef.Rows.Count > 0 Then
                        With tblDef.Rows(0)
                            Me.uchRechnungsart.ValueID = .Item("ID").ToString
                            Me.uchRechnungsart.Value = .Item("NUMMER").ToString
                            Me.uchRechnungsart.ValueLong = .Item("LANG").ToString
                        End With
                    End If
                    tblDef = Nothing
                End If
                ' Same standard-row fallback as for the invoice type, applied to the offer status.
                If Me.uchStatus.ValueID = "" Then
                    Dim tblDef As DataTable = C_Data.Table(" SELECT T_ANGEBOTSTATUS.ID,T_ANGEBOTSTATUS.NUMMER,T_ANGEBOTSTATUS.LANG " _
                          & "FROM T_ANGEBOTSTATUS WHERE ISNULL(T_ANGEBOTSTATUS.UNZULASSIG,0) = 0 AND ISNULL(T_ANGEBOTSTATUS.STANDART,0) =1 ")
                    If tblDef.Rows.Count > 0 Then
                        With tblDef.Rows(0)
                            Me.uchStatus.ValueID = .Item("ID").ToString
                            Me.uchStatus.Value = .Item("NUMMER").ToString
                            Me.uchStatus.ValueLong = .Item("LANG").ToString
                        End With
                    End If
                    tblDef = Nothing
                End If
                ' An empty invoice date defaults to the current date and time.
                If Me.ucdDatumRech.Value = "" Then Me.ucdDatumRech.Value = DateTime.Now

                If Me.uchNettoBrutto.ValueID = "" Then
                    ' A new record defaults to netto; with ValueID set to 1, the comparisons below
                    ' select the "823" text and IstNetto becomes True.
                    Me.uchNettoBrutto.ValueID = 1
                    Me.uchNettoBrutto.Value = If(Me.uchNettoBrutto.ValueID = 1, Strings.Left(ColString.Item("823"), 1), Strings.Left(ColString.Item("824"), 1))
                    Me.uchNettoBrutto.ValueLong = If(Me.uchNettoBrutto.ValueID = 1, ColString.Item("823"), ColString.Item("824"))
                    IstNetto = (Me.uchNettoBrutto.ValueID = 1)
                End If

                ' Last fallback for the payment terms, reached only when neither the contract nor
                ' the address filled any of the three day fields.
                If ucnNettoTage.Value = "" And ucnSkontoTage1.Value = "" And ucnSkontoTage2.Value = "" Then

                    'NettoTage
                    Dim tblNtTg As DataTable = C_Data.Table(" SELECT SKONTO1, SKONTO2,NETTOTAGE,SKONTOTAGE1,SKONTOTAGE2 FROM T_NETTOTAGE WHERE ISNULL(T_NETTOTAGE.UNZULASSIG,0) =0 AND ISNULL(T_NETTOTAGE.STANDART,0) =1")

                    If tblNtTg.Rows.Count > 0 Then

                        Me.ucnSkonto1.Value = tblNtTg.Rows(0).Item("SKONTO1").ToString
                        Me.ucnSkonto2.Value = tblNtTg.Rows(0).Item("SKONTO2").ToString
                        Me.ucnNettoTage.Value = tblNtTg.Rows(0).Item("NETTOTAGE").ToString
                        Me.ucnSkontoTage1.Value = tblNtTg.Rows(0).Item("SKONTOTAGE1").ToString
                        Me.ucnSkontoTage2.Value = tblNtTg.Rows(0).Item("SKONTOTAGE2").ToString

                    End If
                    tblNtTg = Nothing
                End If

                ' The three day-field handlers are called explicitly once all sources have been
                ' applied, so whatever they do works on the final values.
                ucnNettoTage_ValueChanged()
                ucnSkontoTage1_ValueChanged()
                ucnSkontoTage2_ValueChanged()


                'lieferart
                If Me.uchLieferart.ValueID = "" Then

                    ' If the offer's address category has IST_AUSGANGSRECHNUNG = 1, the delivery
                    ' type must have IST_VK = 1 and IST_EK is unrestricted; otherwise IST_EK must
                    ' be 1. The unrestricted side compares a column with itself, which in SQL
                    ' still drops rows where that column is NULL. UNZULASSIG is compared without
                    ' ISNULL here.
                    Dim tblDef As DataTable = C_Data.Table("SELECT T_LIEFERART.ID,T_LIEFERART.KURZ,T_LIEFERART.LANG " _
                           & "FROM T_LIEFERART WHERE T_LIEFERART.UNZULASSIG = 0" _
                           & " AND T_LIEFERART.IST_VK = " _
                           & "CASE WHEN " _
                           & "(SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.ID IN (SELECT ID_T_KAT_ADRESS FROM ANGEBOT_KOPF WHERE ID = " & ID_Kopf & ")) " _
                           & "= 1 THEN " _
                           & " 1 " _
                           & " ELSE T_LIEFERART.IST_VK " _
                           & " END" _
                           & " AND T_LIEFERART.IST_EK = " _
                           & "CASE WHEN " _
                           & "(SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.ID IN (SELECT ID_T_KAT_ADRESS FROM ANGEBOT_KOPF WHERE ID = " & ID_Kopf & ")) " _
                           & "= 1 THEN " _
                           & "  T_LIEFERART.IST_EK ELSE " _
                           & " 1 END AND ISNULL(T_LIEFERART.STANDART,0) =1  ")
                    If tblDef.Rows.Count > 0 Then
                        With tblDef.Rows(0)
                            Me.uchLieferart.ValueID = .Item("ID").ToString
                            Me.uchLieferart.Value = .Item("KURZ").ToString
                            Me.uchLieferart.ValueLong = .Item("LANG").ToString
                        End With
                    End If
                    tblDef = Nothing
                End If

                If Me.uchACL.ValueID = "" Then
                    ' The "0" prefix keeps the SQL numeric; for example, ID_ACL 12 gives "ACL.ID =
                    ' 012", which SQL reads as 12. Rows(0) is read without a row-count check, so a
                    ' matching ACL row must exist.
                    Dim table As DataTable = C_Data.Table("SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ACL.ID = 0" & ID_ACL)
                    With table
                        Me.uchACL.ValueID = .Rows(0).Item("ID").ToString
                        Me.uchACL.Value = .Rows(0).Item("KURZ").ToString
                        Me.uchACL.ValueLong = .Rows(0).Item("LANG").ToString
                    End With
                    table = Nothing
                End If

                ' A discount percentage can only be edited when its discount-days field has a
                ' value. For example, SkontoTage1 "14" unlocks Skonto1, and an empty SkontoTage1
                ' locks it.
                Me.ucnSkonto1.ValueLock = Me.ucnSkontoTage1.Value = ""
                Me.ucnSkonto2.ValueLock = Me.ucnSkontoTage2.Value = ""

                ' Unlike the lookups above, UNZULASSIG and STANDART are compared without ISNULL,
                ' so rows where these columns are NULL are never chosen.
                If Me.uchGeschaeftsfall.ValueID = "" Then
                    Dim table As DataTable = C_Data.Table("SELECT ID,KURZ,LANG FROM T_GESCHAEFTSFALL " _
                          & "WHERE UNZULASSIG=0 AND STANDART=1")
                    If table.Rows.Count > 0 Then
                        With table
                            Me.uchGeschaeftsfall.ValueID = .Rows(0).Item("ID").ToString
                            Me.uchGeschaeftsfall.Value = .Rows(0).Item("KURZ").ToString
                            Me.uchGeschaeftsfall.ValueLong = .Rows(0).Item("LANG").ToString
                        End With
                    End If
                    table = Nothing
                End If

                ' The three relation lookups fill their own defaults; nothing here checks whether
                ' they were already set.
                Me.uchRelTable1.ValueFillDefault()
                Me.uchRelTable2.ValueFillDefault()
                Me.uchRelTable3.ValueFillDefault()


            End If

            ' This runs on every Run call, not just for new records, so the payment type read by
            ' RefreshData is replaced by the customer's default whenever the lookup finds one.
            Dim tblArt As DataTable = C_Data.Table("SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.ID IN (SELECT ID_T_KAT_ADRESS FROM ANGEBOT_KOPF WHERE ID = " & ID_Kopf & ")")
            If tblArt.Rows.Count > 0 Then
                ' The flag is turned into a literal 1 or 0 before building the query. For example,
                ' True gives "CASE WHEN 1 = 1 THEN ID_T_ZAHLART_AUSGANGSRECH", so outgoing-invoice
                ' categories use the customer's outgoing payment type and all others use the
                ' incoming one.
                Dim tblZa As DataTable = C_Data.Table("SELECT CASE WHEN " & If(CBool(tblArt.Rows(0).Item("IST_AUSGANGSRECHNUNG")), 1, 0) & " = 1 THEN ID_T_ZAHLART_AUSGANGSRECH ELSE ID_T_ZAHLART_EINGANGSRECH END FROM ADR WHERE ID = (SELECT ID_ADR_KU FROM ANGEBOT_KOPF WHERE ID = " & ID_Kopf & ") ")
                If tblZa.Rows.Count > 0 Then
                    ' The ID is appended after a literal "0"; for example, payment type 7 becomes
                    ' "ID =07". Payment types marked UNZULASSIG are not applied.
                    Dim tbl As DataTable = C_Data.Table("SELECT ID,KURZ,LANG FROM T_ZAHLART WHERE UNZULASSIG = 0" _
                       & " AND ID =0" & tblZa.Rows(0).Item(0))
                    If tbl.Rows.Count > 0 Then
                        With tbl
                            Me.uchZahlart.ValueID = .Rows(0).Item("ID")
                            Me.uchZahlart.Value = .Rows(0).Item("KURZ")
                            Me.uchZahlart.ValueLong = .Rows(0).Item("LANG")
                        End With
                    End If
                    tbl = Nothing
                End If
                tblZa = Nothing
            End If
            tblArt = Nothing

        ' Not editing means view mode: fields disabled and Bearbeiten, Info, Close and Weiter
        ' available. Editing enables Save and Cancel instead.
        EnableButtons(Not _bolEdit)

    End Sub

    ''' <summary>
    ''' Builds the key that marks required fields from the address category type of the offer. For
    ''' example, TYP "K" gives "ANGEBOTFA_K", applied to the "xtpKopfdaten" area. When no row is
    ''' found, the key is the bare prefix.
    ''' </summary>
    Private Sub RefreshEingabePlicht()
        Dim adrArt As String = ""
        Dim tblK As DataTable = C_Data.Table("SELECT TKA.TYP FROM ANGEBOT_KOPF" _
                                                & " LEFT JOIN T_KAT_ADRESS TKA ON TKA.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS" _
                                                & " WHERE ANGEBOT_KOPF.ID = " & ID_Kopf)


        If tblK.Rows.Count > 0 Then
            adrArt = tblK.Rows(0).Item("TYP").ToString
        End If
        tblK = Nothing

        LanreTo.C_Controls.RefreshEingabePlicht(Me.Controls, "ANGEBOTFA_" & adrArt, "xtpKopfdaten")
    End Sub

    ''' <summary>
    ''' Reads the full header through the stored procedure wfp_ANGEBOT_KOPF_SEL. If it returns no
    ''' row, the method leaves every control unchanged.
    ''' </summary>
    Private Sub RefreshData()
        Dim tsql As String = "wfp_ANGEBOT_KOPF_SEL"
        Dim table As DataTable
        Dim r As DataRow
        Dim param(0) As SqlParameter

        param(0) = C_Data.ParBindInt32("ID_ANGEBOT_KOPF", ID_Kopf)
        table = C_Data.Table(tsql, param)
        If table.Rows.Count = 0 Then Exit Sub

        r = table.Rows(0)

        '**************************** Data Start ***************
        bolLoad = True
        ' bolLoad is set just before these two toggles and cleared right after them. The checked
        ' state is the inverse of the stored flag, so SKONTO_HOLZ = 0 shows as checked.
        Me.btsiSkontoHolz.Checked = Not r.Item("SKONTO_HOLZ")
        Me.btsiSkontoWaren.Checked = Not r.Item("SKONTO_WAREN")


        '--- Details
        bolLoad = False
        Me.uctNummer.Value = r.Item("NUMMER").ToString
        ' The invoice-type ID comes from the procedure's column named plain "ID", not from an
        ' ID_-prefixed column like the other lookups.
        Me.uchRechnungsart.ValueID = r.Item("ID").ToString
        Me.uchRechnungsart.Value = r.Item("RECHNUNGSART_NUMMER").ToString
        Me.uchRechnungsart.ValueLong = r.Item("LANG").ToString
        Me.uchStatus.ValueID = r.Item("ID_T_ANGEBOTSTATUS").ToString
        Me.uchStatus.Value = r.Item("T_ANGEBOTSTATUS_NUMMER").ToString
        Me.uchStatus.ValueLong = r.Item("T_ANGEBOTSTATUS_LANG").ToString
        ' Date columns are passed to the controls without ToString, so a database null reaches the
        ' control as DBNull.
        Me.ucdDatumBis.Value = r.Item("DATUM_BIS")

        Me.ucdDatumVon.Value = r.Item("DATUM_VON")

        Me.ucdDatumRech.Value = r.Item("DATUM_RECH")
        Me.ucdDatumNetto.Value = r.Item("DATUM_NETTO")
        Me.ucdDatumLiefer.Value = r.Item("DATUM_LIEFER")
        Me.ucdDatumSkonto1.Value = r.Item("DATUM_SKONTO1")
        Me.ucdDatumSkonto2.Value = r.Item("DATUM_SKONTO2")
        Me.ucdLeistBring.Value = r.Item("DATUM_LEISTBRING")
        Me.ucnNettoTage.Value = r.Item("NETTOTAGE").ToString
        Me.ucnSkontoTage1.Value = r.Item("SKONTOTAGE1").ToString
        Me.ucnSkontoTage2.Value = r.Item("SKONTOTAGE2").ToString
        Me.ucnSkonto1.Value = r.Item("SKONTO1").ToString
        Me.ucnSkonto2.Value = r.Item("SKONTO2").ToString
        Me.ucnNettoPreise.Value = r.Item("NETTOPREIS_ABSCHLAG").ToString
        Me.ucrBemerkungExtern.Value = r.Item("BEMERKUNG_EXTERN").ToString
        Me.ucrBemerkungIntern.Value = r.Item("BEMERKUNG_INTERN").ToString
        Me.uctFrembBelegNR.Value = r.Item("FREMB_BELEG_NR").ToString


        '--- freie felder
        Me.ucdFreiDatum1.Value = r.Item("FREIDATUM1")
        Me.ucdFreiDatum2.Value = r.Item("FREIDATUM2")
        Me.ucdFreiDatum3.Value = r.Item("FREIDATUM3")
        Me.uctFreiText1.Value = r.Item("FREITEXT1").ToString
        Me.uctFreiText2.Value = r.Item("FREITEXT2").ToString
        Me.uctFreiText3.Value = r.Item("FREITEXT3").ToString
        Me.ucnFreiNum1.Value = r.Item("FREINUM1").ToString
        Me.ucnFreiNum2.Value = r.Item("FREINUM2").ToString
        Me.ucnFreiNum3.Value = r.Item("FREINUM3").ToString

        Me.uchRelTable1.ValueID = r.Item("T_RELTABLE1_ID").ToString
        Me.uchRelTable1.Value = r.Item("T_RELTABLE1_KURZ").ToString
        Me.uchRelTable1.ValueLong = r.Item("T_RELTABLE1_LANG").ToString
        Me.uchRelTable2.ValueID = r.Item("T_RELTABLE2_ID").ToString
        Me.uchRelTable2.Value = r.Item("T_RELTABLE2_KURZ").ToString
        Me.uchRelTable2.ValueLong = r.Item("T_RELTABLE2_LANG").ToString
        Me.uchRelTable3.ValueID = r.Item("T_RELTABLE3_ID").ToString
        Me.uchRelTable3.Value = r.Item("T_RELTABLE3_KURZ").ToString
        Me.uchRelTable3.ValueLong = r.Item("T_RELTABLE3_LANG").ToString

        ' CBool needs a non-null value in each FREICHECK column.
        Me.uccFreiCheck1.ValueChecked = CBool(r.Item("FREICHECK1"))
        Me.uccFreiCheck2.ValueChecked = CBool(r.Item("FREICHECK2"))
        Me.uccFreiCheck3.ValueChecked = CBool(r.Item("FREICHECK3"))

        Me.uchACL.ValueID = r.Item("ID_ACL").ToString
        Me.uchACL.Value = r.Item("ACL_KURZ").ToString
        Me.uchACL.ValueLong = r.Item("ACL_LANG").ToString
        Me.uchLieferart.ValueID = r.Item("ID_T_LIEFERART").ToString
        Me.uchLieferart.Value = r.Item("LIEFERART_KURZ").ToString
        Me.uchLieferart.ValueLong = r.Item("LIEFERART_LANG").ToString
        Me.uchZahlart.ValueID = r.Item("ID_T_ZAHLART").ToString
        Me.uchZahlart.Value = r.Item("T_ZAHLART_KURZ").ToString
        Me.uchZahlart.ValueLong = r.Item("T_ZAHLART_LANG").ToString
        ' IST_NETTO True maps to ID 1 and anything else to 2. For example, False gives ID 2, a
        ' short Value that is the first character of the "824" text, and IstNetto False.
        Me.uchNettoBrutto.ValueID = If(r.Item("IST_NETTO") = True, 1, 2)
        Me.uchNettoBrutto.Value = If(Me.uchNettoBrutto.ValueID = 1, Strings.Left(ColString.Item("823"), 1), Strings.Left(ColString.Item("824"), 1))
        Me.uchNettoBrutto.ValueLong = If(Me.uchNettoBrutto.ValueID = 1, ColString.Item("823"), ColString.Item("824"))
        IstNetto = (Me.uchNettoBrutto.ValueID = 1)
        Me.uchGeschaeftsfall.ValueID = r.Item("ID_T_GESCHAEFTSFALL").ToString
        Me.uchGeschaeftsfall.Value = r.Item("T_GESCHAEFTSFALL_KURZ").ToString
        Me.uchGeschaeftsfall.ValueLong = r.Item("T_GESCHAEFTSFALL_LANG").ToString

        uchKatPreise.ValueID = r.Item("ID_T_KAT_PREISE").ToString
        uchKatPreise.Value = r.Item("T_KAT_PREISE_KURZ").ToString
        uchKatPreise.ValueLong = r.Item("T_KAT_PREISE_LANG").ToString

        ' The same lock rule as in Run: each discount percentage stays locked until its days field
        ' has a value.
        Me.ucnSkonto1.ValueLock = Me.ucnSkontoTage1.Value = ""
        Me.ucnSkonto2.ValueLock = Me.ucnSkontoTage2.Value = ""

        Me.uchAuftrag_Kopf.ValueID = r.Item("ID_AUFTRAG_KOPF").ToString
        Me.uchAuftrag_Kopf.Value = r.Item("AUFTRAG_KOPFNUMMER").ToString
        Me.uchAuftrag_Kopf.ValueLong = r.Item("AUFTRAG_KOPFNAME").ToString

    End Sub

    ''' <summary>
    ''' Value True is view mode and False is edit mode. The save/cancel pair and the view-mode
    ''' buttons are always set opposite to each other, and InEditMode follows bbiSpeichern.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)

        C_Layout.EnabledGroupBoxDX(Not Value, gcSize)

        ' A read-only page never offers Bearbeiten. The two discount toggles depend only on
        ' bolReadOnly, not on the mode.
        Me.bbiBearbeiten.Enabled = Not Me.bolReadOnly And Value
        Me.btsiSkontoHolz.Enabled = Not (Me.bolReadOnly)
        Me.btsiSkontoWaren.Enabled = Not (Me.bolReadOnly)

        Me.bbiSpeichern.Enabled = Not Value
        Me.bbiAbbrechen.Enabled = Not Value

        Me.bbiInfo.Enabled = Value
        Me.bbiClose.Enabled = Value
        Me.bbiWeiter.Enabled = Value
        ' IIf returns Object, so CInt converts the chosen enum value back. Weiter is shown only
        ' for a new record and Close only for an existing one.
        Me.bbiWeiter.Visibility = CInt(IIf(bolNew, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never))
        Me.bbiClose.Visibility = CInt(IIf(bolNew, DevExpress.XtraBars.BarItemVisibility.Never, DevExpress.XtraBars.BarItemVisibility.Always))

        Me.rpgClose.Visible = Not Me.isWizard
        Me.InEditMode = Me.bbiSpeichern.Enabled

        ' These four fields stay open only while the record is new and bolChange is False. For
        ' example, bolNew True with bolChange False unlocks them, and an existing record keeps
        ' them locked.
        Me.uchNettoBrutto.ValueLock = Not bolNew OrElse bolChange
        Me.uchKatPreise.ValueLock = Not bolNew OrElse bolChange
        Me.uchLieferart.ValueLock = Not bolNew OrElse bolChange
        Me.uchGeschaeftsfall.ValueLock = Not bolNew OrElse bolChange

        ' Both focus calls can run. For a new record in view mode, the invoice-type field gets
        ' focus last and therefore keeps it.
        If Value Then
            Me.gcMain.Focus()
        End If
        If bolNew Then
            Me.uchRechnungsart.Focus()
        End If

    End Sub


End Class
