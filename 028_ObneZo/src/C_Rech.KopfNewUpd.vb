' Prepares and runs invoices. KopfNewUpd fills an invoice header's date, payment terms, currency,
' rate and catalog defaults from its contract, its address or the standard catalog rows.
' InsRechAbschlag copies deduction lines from the contract, or from a standard model if the
' contract gives none. RunAutomAbrech and RunSerienBeleg start F_Rech_AutomAbrech for one invoice
' or for a series. Both use the temporary table #AUTOMAT_ABRECH as a running marker:
' checkTmpTableExit refuses a second start while it exists, and each run creates the table before
' the form starts and drops it after the form finishes.
Imports DorlaVex.C_Data
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports CalneRio

Partial Public Class C_Rech

    ''' <summary>
    ''' Uses one UPDATE ... FROM that joins the header to its contract, address, address category,
    ''' the current exchange rate and the single default rows. Each column then takes its value from
    ''' the first of those sources that has one.
    ''' </summary>
    Public Shared Sub KopfNewUpd(ByVal pIdRechKopf As Integer)

        ' Contract terms win only if the contract sets at least one of net days or discount days 1
        ' or 2. The same test guards all six term columns, so the terms come as a set from one
        ' source and are not mixed.
        Dim lcASC_NettoTageWhen As String = "VERTRAG_KOPF.NETTOTAGE Is Not NULL Or VERTRAG_KOPF.SKONTOTAGE1 Is Not NULL Or VERTRAG_KOPF.SKONTOTAGE2 Is Not NULL"
        ' Tests the address's debtor columns for outgoing invoices (IST_AUSGANGSRECHNUNG = 1) and
        ' its creditor columns otherwise, which includes a header with no category. Example: an
        ' incoming invoice whose contract has all three day fields NULL and whose address has
        ' NETTOTAGE_KREDITOR = 30 takes every term from the creditor columns, even the NULL ones.
        ' If neither test holds, the terms come from the default T_NETTOTAGE row T.
        Dim lcNewASC_NettoTageWhen As String = "CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.NETTOTAGE ELSE ADR.NETTOTAGE_KREDITOR END Is Not NULL Or CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTOTAGE1 ELSE ADR.SKONTOTAGE1_KREDITOR END Is Not NULL Or CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTOTAGE2 ELSE ADR.SKONTOTAGE2_KREDITOR END Is Not NULL"
        ' The option value 0 gives a discount flag of 1, and any other value gives 0. The rate is
        ' looked up only for the contract's currency, taking the highest ID among the periods that
        ' contain today's date. With no contract currency, or no matching period, KURS falls back
        ' to 1. The RA, T and delivery-type subqueries are joined On 1=1, so their one default row
        ' attaches to the header, and their columns are NULL when no default exists.
        ' ID_T_RECHNUNGSART keeps the header's own value when the contract has none.
        ExecuteSQL("UPDATE RECH_KOPF Set DATUM_RECH = " & c_format.TransDate_toSQL("") &
                   ", IST_NETTO = 1, ID_T_NETTOTAGE = (Case When " & lcASC_NettoTageWhen & " Then VERTRAG_KOPF.ID_T_NETTOTAGE When " & lcNewASC_NettoTageWhen & " Then CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.ID_T_NETTOTAGE ELSE ADR.ID_T_NETTOTAGE_KREDITOR END Else T.ID End), SKONTO_HOLZ    = " & IIf(C_Optionen.GetNumber("ST_SKONTO_HOLZ_DEAKT") = 0, 1, 0) &
                   "," &
                       " SKONTO_WAREN   = " & IIf(C_Optionen.GetNumber("ST_SKONTO_ARTIKEL_DEAKT") = 0, 1, 0) &
                   "," &
                       " SKONTO1        = (Case When " & lcASC_NettoTageWhen & " Then VERTRAG_KOPF.SKONTO1        When " & lcNewASC_NettoTageWhen & " Then CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTO1     ELSE ADR.SKONTO1_KREDITOR     END Else T.SKONTO1     End)," &
                       " SKONTO2        = (Case When " & lcASC_NettoTageWhen & " Then VERTRAG_KOPF.SKONTO2        When " & lcNewASC_NettoTageWhen & " Then CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTO2     ELSE ADR.SKONTO2_KREDITOR     END Else T.SKONTO2     End)," &
                       " NETTOTAGE      = (Case When " & lcASC_NettoTageWhen & " Then VERTRAG_KOPF.NETTOTAGE      When " & lcNewASC_NettoTageWhen & " Then CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.NETTOTAGE   ELSE ADR.NETTOTAGE_KREDITOR   END Else T.NETTOTAGE   End)," &
                       " SKONTOTAGE1    = (Case When " & lcASC_NettoTageWhen & " Then VERTRAG_KOPF.SKONTOTAGE1    When " & lcNewASC_NettoTageWhen & " Then CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTOTAGE1 ELSE ADR.SKONTOTAGE1_KREDITOR END Else T.SKONTOTAGE1 End)," &
                       " SKONTOTAGE2    = (Case When " & lcASC_NettoTageWhen & " Then VERTRAG_KOPF.SKONTOTAGE2    When " & lcNewASC_NettoTageWhen & " Then CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTOTAGE2 ELSE ADR.SKONTOTAGE2_KREDITOR END Else T.SKONTOTAGE2 End)," &
                       " ID_T_WAEHRUNG = (Case When VERTRAG_KOPF.ID_T_WAEHRUNG Is Not NULL Then VERTRAG_KOPF.ID_T_WAEHRUNG Else ADR.ID_T_WAEHRUNG End)," &
                       " LANGUAGE = (Case When VERTRAG_KOPF.ID Is Not NULL Then VERTRAG_KOPF.LANGUAGE Else ADR.LANGUAGE End)," &
                       " KURS = ISNULL(CASE WHEN VERTRAG_KOPF.KURS IS NOT NULL THEN VERTRAG_KOPF.KURS WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN TSP_KURS_WAEHRUNG.KURS_VK ELSE TSP_KURS_WAEHRUNG.KURS_EK END,1)," &
                       " ID_T_KAT_PREISE = ADR.ID_T_KAT_PREISE," &
                       " ID_T_LIEFERART = ISNULL(ISNULL(VERTRAG_KOPF.ID_T_LIEFERART," &
                       "CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.ID_T_LIEFERART_VK ELSE ADR.ID_T_LIEFERART_EK END)," &
                       "(SELECT TOP 1 ID FROM T_LIEFERART WHERE CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN IST_VK ELSE IST_EK END=1 And UNZULASSIG = 0 And CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN STANDART_VK ELSE STANDART END = 1))," &
                       " ID_T_RECHNUNGSART = ISNULL(VERTRAG_KOPF.ID_T_RECHNUNGSART, ISNULL(RECH_KOPF.ID_T_RECHNUNGSART, RA.ID))," &
                       " ID_T_ZAHLART = (Case When T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 Then ADR.ID_T_ZAHLART_AUSGANGSRECH Else ADR.ID_T_ZAHLART_EINGANGSRECH End)," &
                       " ID_T_GESCHAEFTSFALL = (Select TOP 1 ID FROM T_GESCHAEFTSFALL WHERE UNZULASSIG=0 And STANDART=1)" &
                       " FROM RECH_KOPF" &
                       " LEFT JOIN VERTRAG_KOPF On VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF" &
                       " LEFT JOIN (SELECT MAX(TSP_KURS_WAEHRUNG.ID) ID, TSP_KURS_WAEHRUNG.ID_T_WAEHRUNG" &
                       " FROM TSP_KURS_WAEHRUNG" &
                       " WHERE CAST(GETDATE() As Date) BETWEEN CAST(TSP_KURS_WAEHRUNG.DATUM_VON As Date) And CAST(TSP_KURS_WAEHRUNG.DATUM_BIS As Date)" &
                       " GROUP BY TSP_KURS_WAEHRUNG.ID_T_WAEHRUNG) W On W.ID_T_WAEHRUNG = VERTRAG_KOPF.ID_T_WAEHRUNG" &
                       " LEFT JOIN TSP_KURS_WAEHRUNG On TSP_KURS_WAEHRUNG.ID = W.ID" &
                       " LEFT JOIN ADR On ADR.ID = RECH_KOPF.ID_ADR_KU" &
                       " LEFT JOIN T_KAT_ADRESS On T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" &
                       " LEFT JOIN (Select TOP 1 ID FROM T_RECHNUNGSART WHERE ISNULL(UNZULASSIG,0) = 0 And STANDART = 1) RA On 1=1" &
                       " LEFT JOIN (Select TOP 1 ID,SKONTO1, SKONTO2, NETTOTAGE, SKONTOTAGE1, SKONTOTAGE2 FROM T_NETTOTAGE WHERE ISNULL(T_NETTOTAGE.UNZULASSIG,0) =0 And ISNULL(T_NETTOTAGE.STANDART,0) =1) T On 1=1" &
                       " WHERE RECH_KOPF.ID = " & pIdRechKopf)
    End Sub

    ''' <summary>
    ''' Checks OBJECT_ID('tempdb..#name'). Single quotes in the name are doubled so the name stays
    ''' inside the SQL literal. The resulting 1 or 0 cell is converted to the Boolean result.
    ''' </summary>
    Public Shared Function checkTmpTableExit(pTmpTable As String) As Boolean
        Return Table(String.Format("Select Case When OBJECT_ID('tempdb..#{0}') IS NOT NULL THEN 1 ELSE 0 END ", Replace(pTmpTable, "'", "''"))).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Returns False when the invoice is refused or a run is already marked. Otherwise it returns
    ''' the result of F_Rech_AutomAbrech.Run in ABRECH mode.
    ''' </summary>
    Public Shared Function RunAutomAbrech(ByVal pIdRechKopf As Integer) As Boolean
        RunAutomAbrech = False
        Dim lTable As DataTable = Table("SELECT RECH_KOPF.DATUM_STORNO,RECH_KOPF_DOKUMENTE.DATUM_RECH_DOKUMENT FROM RECH_KOPF LEFT JOIN RECH_KOPF_DOKUMENTE On RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = RECH_KOPF.ID WHERE RECH_KOPF.ID = " & pIdRechKopf)
        ' A cancelled invoice (DATUM_STORNO set) is refused with message FE-RE-13, and the result
        ' stays False as set above.
        If IsDBNull(lTable.Rows(0)("DATUM_STORNO")) = False Then
            C_MssgBox.Meldung("FE-RE-13",, "")
            Exit Function
        End If
        ' No document date means the invoice has not been printed, so it is refused. Only the
        ' first joined document row is checked.
        If IsDBNull(lTable.Rows(0)("DATUM_RECH_DOKUMENT")) = True Then
            C_MssgBox.ucMssgBox("Die Rechnung ist nicht druckt.$", ucMssgBoxTyp.Info)
            Exit Function


        End If
        lTable = Nothing
        ' The temporary table marks a run in progress, so a second start is refused until it is
        ' dropped.
        If checkTmpTableExit("AUTOMAT_ABRECH") = True Then
            C_MssgBox.ucMssgBox("Diese Aktion ist nicht möglich, da sie bereits ausgeführt wird$")
            Return False
        Else
            'Table anlegen
            ExecuteSQL("CREATE TABLE #AUTOMAT_ABRECH (ID int PRIMARY KEY)")
            ' Fills the marker table with the ID_HAB values linked to this invoice before the form
            ' runs. Because ID is the primary key, each value can appear only once.
            ExecuteSQL("INSERT INTO #AUTOMAT_ABRECH (ID) SELECT ID_HAB FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = " & pIdRechKopf)
            'run
            RunAutomAbrech = F_Rech_AutomAbrech.Run("ABRECH", 0, pIdRechKopf)
            ' The form is disposed and the table dropped after Run returns, so a later start
            ' passes the check again.
            F_Rech_AutomAbrech.Dispose()
            'Table loeschen
            ExecuteSQL("DROP TABLE #AUTOMAT_ABRECH")
        End If
    End Function

    Public Shared Function RunSerienBeleg(ID_T_KAT_ADRESS As Integer) As Boolean
        If checkTmpTableExit("AUTOMAT_ABRECH") = True Then
            C_MssgBox.ucMssgBox("Diese Aktion ist nicht möglich, da sie bereits ausgeführt wird$")
            Return False
        Else

            'Table anlegen
            ExecuteSQL("CREATE TABLE #AUTOMAT_ABRECH (ID int PRIMARY KEY)")

            ' Here the marker table starts empty, unlike the single-invoice run.
            RunSerienBeleg = False
            Dim lF_IZ_Ribb As New F_IZ_Ribb
            ' Step 1 is the selection dialog. The series run happens only when that dialog returns
            ' True; otherwise the result stays False. In both cases the marker table is dropped
            ' afterwards.
            If lF_IZ_Ribb.RunMDI("ABRECHNUNG", ID_T_KAT_ADRESS, False, "Schritt 1 von 2") = True Then
                RunSerienBeleg = F_Rech_AutomAbrech.Run("SERIEN", ID_T_KAT_ADRESS, 0)
                F_Rech_AutomAbrech.Dispose()
            End If
            'Teble loeschen
            ExecuteSQL("DROP TABLE #AUTOMAT_ABRECH")
        End If
    End Function

    ''' <summary>
    ''' Copies the contract's deduction lines onto the invoice in LINE order. If the invoice ends up
    ''' with no deduction lines, it copies the lines of the standard model for its address
    ''' category's TYP instead.
    ''' </summary>
    Public Shared Sub InsRechAbschlag(pIDRechKopf As Integer)


        ExecuteSQL("INSERT INTO RECH_ABSCHLAG " &
                   "(ID_RECH_KOPF,ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS,ERLOESRELEVANT) " &
                   "SELECT RECH_KOPF.ID,VERTRAG_ABSCHLAG.ID_T_ABSCHLAG_TYP,VERTRAG_ABSCHLAG.ID_T_ABSCHLAG,VERTRAG_ABSCHLAG.LINE,VERTRAG_ABSCHLAG.BEZEICHNUNG,VERTRAG_ABSCHLAG.WERT,VERTRAG_ABSCHLAG.WERT_LINE,VERTRAG_ABSCHLAG.SUBSET_DEF,VERTRAG_ABSCHLAG.ID_T_MWST,VERTRAG_ABSCHLAG.MWST_WIE_HOLZ,VERTRAG_ABSCHLAG.SKONTO,VERTRAG_ABSCHLAG.WHEN_0_UNTERDRUCK,VERTRAG_ABSCHLAG.BASISWERT_VON,VERTRAG_ABSCHLAG.BASISWERT_BIS,VERTRAG_ABSCHLAG.ERLOESRELEVANT " &
                   " FROM RECH_KOPF INNER JOIN VERTRAG_ABSCHLAG ON VERTRAG_ABSCHLAG.ID_VERTRAG_KOPF = RECH_KOPF.ID_VERTRAG_KOPF WHERE RECH_KOPF.ID = " & pIDRechKopf & " ORDER BY VERTRAG_ABSCHLAG.LINE")

        ' Checks for any deduction row of this invoice. The fallback therefore runs only when the
        ' contract copy added none and none existed before.
        If Table("SELECT TOP 1 ID FROM RECH_ABSCHLAG WHERE ID_RECH_KOPF = " & pIDRechKopf).Rows.Count = 0 Then
            ' The model key is "ABSCHLAG_" plus the category TYP. The text returned by
            ' StandardModel is run as a query, and its first cell is used as ID_MODELS. Reading
            ' Rows(0) requires the header to have a category row.
            Dim lRow As DataTable = Table(C_Uni.StandardModel("ABSCHLAG_" & Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID IN (SELECT ID_T_KAT_ADRESS FROM RECH_KOPF WHERE ID = " & pIDRechKopf & ")").Rows(0)(0).ToString))
            ' With no standard model, the invoice is left without deduction lines.
            If lRow.Rows.Count > 0 Then
                ExecuteSQL("INSERT INTO RECH_ABSCHLAG " &
                       "(ID_RECH_KOPF,ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS,ERLOESRELEVANT) " &
                       " SELECT " & pIDRechKopf & ",ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS,ERLOESRELEVANT" &
                       " FROM MODELS_ABSCHLAG WHERE ID_MODELS = " & lRow.Rows(0)(0) & " ORDER BY LINE")

            End If
            lRow = Nothing
        End If



    End Sub


End Class
