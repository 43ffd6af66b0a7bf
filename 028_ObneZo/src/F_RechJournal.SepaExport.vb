' Exports the invoices ticked in the journal grid to a SEPA XML file, validates it against the
' chosen XSD and, if it is valid, books each exported amount as a payment. The click handler first
' uses the address category to choose between direct debit for outgoing invoices (pain.008) and
' credit transfer (pain.001). It collects the ticked invoice IDs in the session temp table #tmp_RJ
' and runs one large query that computes amount, execution date, payee address and bank account
' for each invoice. The rows are then checked and completed in memory and passed to a
' SepaRech_/SepaAbrech_ writer, chosen by the name of bsiSepaXSD, which writes a timestamped
' temporary file. That file is validated by reading it through an XmlReader, and only when no
' error was collected is it renamed, are RECH_ZAHLUNG records written and is the grid refreshed.
Imports System.Xml
Imports System.IO
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports LanviVo
Imports DorlaVex.C_Data
Imports CalbeTra.c_format
Imports System.Security.Cryptography
Imports ObraBex
Imports DevExpress.XtraScheduler
Imports BL
Imports CalbeTra
Imports DevExpress.Utils.Svg
Imports System.Text.RegularExpressions
Imports DevExpress.RichEdit.Export.Doc
Imports System.Runtime.CompilerServices
Imports DevExpress.Data.Filtering
Imports System.Drawing.Printing

Partial Public Class F_RechJournal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiSEPA_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSEPA.ItemClick
        ' Stops before any database access when the required-field check on gcMain fails.
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then Exit Sub
        Dim nodeKatAdr As String = GetNodeKatAdr()
        Dim ar As Boolean
        ' ar is True for outgoing invoices, which means direct debit. A category key starting with
        ' "A" forces credit-transfer mode without a lookup. Otherwise the flag is read from the
        ' first row returned for the listed category IDs, so with several categories that first
        ' row decides.
        If Mid(nodeKatAdr, 1, 1) = "A" Then
            ar = False
        Else
            ar = CType(DorlaVex.C_Data.Table("SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE ID IN (" & nodeKatAdr & ")").Rows(0)(0), Boolean)
        End If
        Dim id_zahlart As Integer = 0

        ' The column name is spliced in, so the filter becomes FUR_AUSGANGSRECHNUNG = 1 or
        ' FUR_EINGANGSRECHNUNG = 1. The first matching payment type is later stored on every
        ' booked payment record.
        Dim temp_dt As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM T_ZAHLART WHERE IST_SEPA = 1 And 1 = " & _
                                                           IIf(ar, "FUR_AUSGANGSRECHNUNG", "FUR_EINGANGSRECHNUNG"))
        If temp_dt.Rows.Count > 0 Then id_zahlart = CInt(temp_dt.Rows(0)(0))
        temp_dt = Nothing
        ' Without a SEPA payment type for this direction nothing could be booked, so the export is
        ' refused before the temp table exists.
        If id_zahlart = 0 Then
            LanviVo.C_MssgBox.ucMssgBox("T_ZAHLART." & IIf(ar, "FUR_AUSGANGSRECHNUNG", "FUR_EINGANGSRECHNUNG") & "$")
            Exit Sub
        End If

        ' Holds the IDs of the invoices to export, and the main query filters on it twice. Each
        ' early exit below drops it, because creating it again in the same session fails while it
        ' still exists.
        DorlaVex.C_Data.ExecuteSQL("CREATE TABLE #tmp_RJ (ID int NOT NULL) ON [PRIMARY]")
        Dim imax As Boolean = False

        For j As Integer = 0 To gvJournal.RowCount - 1
            Dim dr As DataRow = gvJournal.GetDataRow(j)
            ' The double negation keeps rows whose AUSWAHL is True. Ticked rows whose open
            ' direct-debit amount is NULL or 0 are skipped.
            If Not CBool(Not dr("AUSWAHL")) Then
                If Not IsDBNull(dr("BETRAG_BANKEINZUG")) AndAlso dr("BETRAG_BANKEINZUG") <> 0 Then
                    DorlaVex.C_Data.ExecuteSQL("INSERT INTO #tmp_RJ (ID) VALUES (" & dr("ID_RECH_KOPF") & ")")
                    imax = True
                End If
            End If
            dr = Nothing
        Next
        ' imax only records whether at least one ID was inserted into the temp table.
        If Not imax Then
            DorlaVex.C_Data.ExecuteSQL("DROP TABLE #tmp_RJ")
            LanviVo.C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        ' Reads the target folder from the option PFAD_SEPA, with environment variables expanded.
        ' File names are appended to it directly, so when the folder does not exist the empty
        ' string makes every path relative to the working directory.
        Dim folder_dav As String = CalbeTra.c_format.PathEnviroVariables(LanviVo.C_Optionen.GetText("PFAD_SEPA"), True)
        If Not Directory.Exists(folder_dav) Then folder_dav = ""
        Dim file_dav As String = ""

        ' The collection date as an SQL literal. It is spliced into several subqueries as the
        ' reference day for discount deadlines and as the fallback execution date.
        Dim myDate As String = CalbeTra.c_format.TransDate_toSQL(CalbeTra.c_format.to_string(ucdEinzugsdatum.ValueDate, "dd.MM.yyyy"))
        Dim sSQLZ As String
        Dim sJOIN As String

        ' The first branch covers credit-note payments (not ar) with btsiAusRechnung checked.
        ' There the discount level the buyer actually used on the linked outgoing invoice is
        ' passed on to this invoice.
        If btsiAusRechnung.Checked AndAlso Not ar Then
            ' Takes this invoice's price that matches the linked invoice's ZAHLSTATUS and
            ' subtracts what is already paid on this invoice (S.BETRAG). For TEIL, OFFEN or no
            ' linked invoice, the ELSE takes the first non-null of SKONTO2, SKONTO1 and gross.
            ' Example: status SKONTO2, BRUTTOPREIS_SKONTO2 500 and payments 100 give 400.
            sSQLZ = "ISNULL(CASE WHEN AUSGANGSRECHNUNG.ZAHLSTATUS = 'SKONTO2' THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 " & _
                    "WHEN AUSGANGSRECHNUNG.ZAHLSTATUS = 'SKONTO1' THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 " & _
                    "WHEN AUSGANGSRECHNUNG.ZAHLSTATUS = 'BRUTTO' THEN RECH_KOPF.BRUTTOPREIS " & _
                    "Else ISNULL(RECH_KOPF.BRUTTOPREIS_SKONTO2, ISNULL(RECH_KOPF.BRUTTOPREIS_SKONTO1, ISNULL(RECH_KOPF.BRUTTOPREIS, 0))) END,0)-" & _
                    "ISNULL(S.BETRAG,0)"
            ' Finds the outgoing invoice with the earliest DATUM_RECH that shares an ID_HAB with
            ' the current invoice through RECH_HOLZ_HAB, then classifies it by its total payments.
            ' The thresholds are tested from gross downwards, so the highest level reached wins.
            ' Example: gross 100, skonto2 98, skonto1 97 and paid 98 give SKONTO2, paid 50 gives
            ' TEIL, nothing paid gives OFFEN.
            sJOIN = " OUTER APPLY (SELECT TOP 1 " & _
                        "RK_AR.NUMMER, Z.BETRAG AS ZAHLBETRAG, ADR_AR.KURZBEZEICHNUNG as KAEUFER, " & _
                        "CASE WHEN ISNULL(Z.BETRAG,0) >= RK_AR.BRUTTOPREIS         THEN 'BRUTTO' " & _
                        "WHEN ISNULL(Z.BETRAG,0) >= RK_AR.BRUTTOPREIS_SKONTO2 THEN 'SKONTO2' " & _
                        "WHEN ISNULL(Z.BETRAG,0) >= RK_AR.BRUTTOPREIS_SKONTO1 THEN 'SKONTO1' " & _
                        "ELSE (CASE WHEN  ISNULL(Z.BETRAG,0) > 0 THEN 'TEIL' ELSE 'OFFEN' END) " & _
                        "END as ZAHLSTATUS  " & _
                    "FROM RECH_KOPF RK_AR " & _
                        "INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RK_AR.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 " & _
                        "INNER JOIN RECH_HOLZ_HAB RHH ON RHH.ID_RECH_KOPF = RK_AR.ID " & _
                        "INNER JOIN RECH_HOLZ_HAB ON RHH.ID_HAB = RECH_HOLZ_HAB.ID_HAB And RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID " & _
                        "INNER JOIN ADR ADR_AR on ADR_AR.ID = RK_AR.ID_ADR_KU " & _
                        "LEFT JOIN (SELECT ID_RECH_KOPF,MAX(DATUM_ZAHL) AS MAXDATUM_ZAHL,SUM(BETRAG) AS BETRAG " & _
                                    "FROM RECH_ZAHLUNG GROUP BY ID_RECH_KOPF) Z ON Z.ID_RECH_KOPF = RK_AR.ID " & _
                        "ORDER BY RK_AR.DATUM_RECH) as AUSGANGSRECHNUNG " & _
                    "LEFT JOIN (SELECT ID_RECH_KOPF,MAX(DATUM_ZAHL) AS MAXDATUM_ZAHL,SUM(BETRAG) AS BETRAG " & _
                                "FROM RECH_ZAHLUNG GROUP BY ID_RECH_KOPF) S ON S.ID_RECH_KOPF = RECH_KOPF.ID"
        Else
            ' The default amount is the cheapest price still valid, minus what is already paid. A
            ' missing S3 (net deadline passed) means gross, and a single valid discount is used
            ' only if it is below S3. With both discounts valid, the smallest of the three wins.
            ' Example: S1 97, S2 98 and S3 100 select BRUTTOPREIS_SKONTO1.
            sSQLZ = "ISNULL(CASE WHEN S.S3 IS NULL THEN RECH_KOPF.BRUTTOPREIS " & _
                    "WHEN S.S1 IS     NULL AND S.S2 IS     NULL THEN RECH_KOPF.BRUTTOPREIS " & _
                    "WHEN S.S1 IS NOT NULL AND S.S2 IS     NULL THEN CASE WHEN S.S1 < S.S3 THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 ELSE RECH_KOPF.BRUTTOPREIS END " & _
                    "WHEN S.S1 IS     NULL AND S.S2 IS NOT NULL THEN CASE WHEN S.S2 < S.S3 THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 ELSE RECH_KOPF.BRUTTOPREIS END " & _
                    "WHEN S.S1 IS NOT NULL AND S.S2 IS NOT NULL THEN CASE WHEN S.S1 <= S.S2 AND S.S1 <= S.S3 THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 " & _
                                                                         "WHEN S.S2 <= S.S1 AND S.S2 <= S.S3 THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 " & _
                                                                         "ELSE RECH_KOPF.BRUTTOPREIS END END,0)-" & _
                    "ISNULL(S.BETRAG,0)"
            ' Deadlines are compared with the last payment date when payments exist, otherwise
            ' with the collection date. A NULL discount date makes the comparison unknown, so that
            ' column becomes NULL. B.BETRAG is the sum already paid.
            sJOIN = " LEFT JOIN (SELECT RECH_KOPF.ID," & _
                        "(CASE WHEN RECH_KOPF.DATUM_SKONTO1 >= ISNULL(B.MAXDATUM_ZAHL," & myDate & ") THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 ELSE NULL END) AS S1," & _
                        "(CASE WHEN RECH_KOPF.DATUM_SKONTO2 >= ISNULL(B.MAXDATUM_ZAHL," & myDate & ") THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 ELSE NULL END) AS S2," & _
                        "(CASE WHEN RECH_KOPF.DATUM_NETTO IS NULL OR RECH_KOPF.DATUM_NETTO >= ISNULL(B.MAXDATUM_ZAHL," & myDate & ") THEN RECH_KOPF.BRUTTOPREIS         ELSE NULL END) AS S3," & _
                        "B.MAXDATUM_ZAHL,B.BETRAG " & _
                     "FROM RECH_KOPF " & _
                     "LEFT JOIN (SELECT ID_RECH_KOPF,MAX(DATUM_ZAHL) AS MAXDATUM_ZAHL,SUM(BETRAG) AS BETRAG " & _
                     "FROM RECH_ZAHLUNG GROUP BY ID_RECH_KOPF) B ON B.ID_RECH_KOPF = RECH_KOPF.ID) S ON S.ID = RECH_KOPF.ID"
        End If

        ' One row per selected invoice. DATUM is the collection date when bsiAusfuhrungsdatum is
        ' checked; otherwise it is the due date of the price picked by the same S1/S2/S3 rule
        ' (subquery D, measured only against the collection date), falling back to the collection
        ' date. With btsiAuszahlungFBG in credit-transfer mode, payee and account come from
        ' ADR_WB.ID_ADR_WBFBG. Subquery B picks one bank account per invoice: not UNZULASSIG,
        ' valid on the net due date or today (NULL bounds count as open), flagged for invoices or
        ' credit notes by category, latest DAT_VON first.
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT RECH_KOPF.ID AS ID_RECH_KOPF, " & _
                                                      "RECH_KOPF.NUMMER," & _
                                                      IIf(bsiAusfuhrungsdatum.Checked, myDate, _
                                                          "ISNULL(CASE WHEN D.S3 IS NULL THEN " & myDate & " " & _
                                                                   "WHEN D.S1 IS     NULL AND D.S2 IS     NULL THEN RECH_KOPF.DATUM_NETTO " & _
                                                                   "WHEN D.S1 IS NOT NULL AND D.S2 IS     NULL THEN CASE WHEN D.S1 < D.S3 THEN RECH_KOPF.DATUM_SKONTO1 ELSE RECH_KOPF.DATUM_NETTO END " & _
                                                                   "WHEN D.S1 IS     NULL AND D.S2 IS NOT NULL THEN CASE WHEN D.S2 < D.S3 THEN RECH_KOPF.DATUM_SKONTO2 ELSE RECH_KOPF.DATUM_NETTO END " & _
                                                                   "WHEN D.S1 IS NOT NULL AND D.S2 IS NOT NULL THEN CASE WHEN D.S1 <= D.S2 AND D.S1 <= D.S3 THEN RECH_KOPF.DATUM_SKONTO1 " & _
                                                                                                                        "WHEN D.S2 <= D.S1 AND D.S2 <= D.S3 THEN RECH_KOPF.DATUM_SKONTO2 " & _
                                                                                                                        "ELSE RECH_KOPF.DATUM_NETTO END " & _
                                                                  "END," & myDate & ")") & " AS DATUM," & _
                                                             sSQLZ & " AS BETRAG_BANKEINZUG," & _
                                                      "ADR.NUMMER AS ADRNR,ADR.KURZBEZEICHNUNG AS ADRKURZ," & _
                                                      "'' AS ADRLANG," & _
                                                      "ADR_BANK.KONTOINHABER," & _
                                                      "ADR.FIRMA,ADR.NAME,ADR.VORNAME,ADR.PLZ,ADR.ORT,ADR.STRASSE,ADR.NAMENSZUSATZ," & _
                                                      "ADR_BANK.IBAN,T_BLZ.BIC," & _
                                                      " RECH_KOPF.VERWENDUNGSZWECK" & _
                                                      " FROM RECH_KOPF" & _
                                                      " LEFT JOIN (SELECT RECH_KOPF.ID" & _
                                                      ",(CASE WHEN RECH_KOPF.DATUM_SKONTO1 >= " & myDate & " THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 ELSE NULL END) AS S1" & _
                                                      ",(CASE WHEN RECH_KOPF.DATUM_SKONTO2 >= " & myDate & " THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 ELSE NULL END) AS S2" & _
                                                      ",(CASE WHEN RECH_KOPF.DATUM_NETTO IS NULL" & _
                                                      " OR RECH_KOPF.DATUM_NETTO   >= " & myDate & " THEN RECH_KOPF.BRUTTOPREIS         ELSE NULL END) AS S3" & _
                                                      " FROM RECH_KOPF" & _
                                                      ") D ON D.ID = RECH_KOPF.ID" & _
                                                      sJOIN & _
                                                      " LEFT JOIN ADR ADR1 ON ADR1.ID = RECH_KOPF.ID_ADR_KU" & _
                                                      " LEFT JOIN ADR_WB ON ADR_WB.ID_ADR = ADR1.ID" & _
                                                      " LEFT JOIN ADR ON ADR.ID = " & IIf(Not ar AndAlso btsiAuszahlungFBG.Checked, "ADR_WB.ID_ADR_WBFBG", "ADR1.ID") & _
                                                      " LEFT JOIN (Select RECH_KOPF.ID As ID_RECH_KOPF,ADR_BANK.ID As ID_ADR_BANK,ROW_NUMBER() OVER(PARTITION BY RECH_KOPF.ID  ORDER BY ADR_BANK.DAT_VON DESC,ADR_BANK.DAT_BIS ASC) As ROW1" & _
                                                      " From RECH_KOPF" & _
                                                      " Left Join ADR On ADR.ID = RECH_KOPF.ID_ADR_KU" & _
                                                      " LEFT JOIN ADR_WB ON ADR_WB.ID_ADR = ADR.ID" & _
                                                      " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" & _
                                                      " Left Join ADR_BANK On ISNULL(ADR_BANK.UNZULASSIG, 0)=0 And CAST(ISNULL(RECH_KOPF.DATUM_NETTO,GETDATE()) AS date) BETWEEN CAST(ISNULL(ADR_BANK.DAT_VON,ISNULL(RECH_KOPF.DATUM_NETTO,GETDATE())) as date) And CAST(ISNULL(ADR_BANK.DAT_BIS,ISNULL(RECH_KOPF.DATUM_NETTO,GETDATE())) As date)" & _
                                                      " And ADR_BANK.ID_ADR = " & IIf(Not ar AndAlso btsiAuszahlungFBG.Checked, "ADR_WB.ID_ADR_WBFBG", "ADR.ID") & " AND " & _
                                                      IIf(ar, "CASE WHEN T_KAT_ADRESS.IST_RECHNUNG2 = 1 THEN ADR_BANK.RECHNUNG2 ELSE ADR_BANK.RECHNUNG END = 1", _
                                                          "CASE WHEN T_KAT_ADRESS.IST_GUTSCHRIFT2 = 1 THEN ADR_BANK.GUTSCHRIFT2 ELSE ADR_BANK.GUTSCHRIFT END = 1") & _
                                                      " WHERE RECH_KOPF.ID IN (SELECT ID FROM #tmp_RJ)" & _
                                                      ") B ON B.ID_RECH_KOPF = RECH_KOPF.ID And ROW1 = 1" & _
                                                      " LEFT JOIN ADR_BANK ON ADR_BANK.ID = B.ID_ADR_BANK" & _
                                                      " LEFT JOIN T_BLZ ON T_BLZ.ID = ADR_BANK.ID_T_BLZ" & _
                                                      " WHERE RECH_KOPF.ID IN (SELECT ID FROM #tmp_RJ)" & _
                                                      " ORDER BY ISNULL(RECH_KOPF.DATUM_NETTO,GETDATE())")
        ' The LEFT JOINs keep every invoice, so this is empty only when no selected ID still
        ' exists in RECH_KOPF.
        If dt.Rows.Count = 0 Then
            DorlaVex.C_Data.ExecuteSQL("DROP TABLE #tmp_RJ")
            LanviVo.C_MssgBox.ucMssgBox("Es sind keine gültige Datensätze ausgewählt.$")
            Exit Sub
        End If

        ' The export file name uses the first row's VERWENDUNGSZWECK (rows are sorted by net due
        ' date), with characters not allowed in file names replaced by underscores. Example: "RE
        ' 1/2" becomes "RE 1_2".
        Dim dateiname As String = dt.Rows(0).Item("VERWENDUNGSZWECK").ToString()
        Dim illegalChars As Char() = Path.GetInvalidFileNameChars()
        If dateiname.Intersect(illegalChars).Any() Then
            Dim invalidChars As String = New String(Path.GetInvalidFileNameChars())
            Dim invalidRegex As Regex = New Regex(String.Format("[{0}]", Regex.Escape(invalidChars)))
            dateiname = invalidRegex.Replace(dateiname, "_")
        End If

        Dim sumBetrag As Double = 0

        ' Checks every row before any file is written and fills in the text columns the writers
        ' read.
        For i = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            ' DBNull converts to an empty string here, so a missing account fails too. A single
            ' bad row cancels the whole export.
            If dr("IBAN").ToString.Replace(" ", "").Trim = "" Then
                DorlaVex.C_Data.ExecuteSQL("DROP TABLE #tmp_RJ")
                LanviVo.C_MssgBox.ucMssgBox("Fehler in Belegadresse " & dr("ADRKURZ").ToString & _
                                               " mit der Nummer " & dr("ADRNR").ToString & _
                                               ": IBAN ist leer oder ist nicht zulässig.$")
                Exit Sub
            End If
            ' Each amount is formatted to two decimals before it is added, and the text is
            ' converted back to Double implicitly, so the control sum equals the sum of the
            ' rounded amounts.
            sumBetrag += CalbeTra.c_format.to_string(dr("BETRAG_BANKEINZUG"), "0.00")
            ' ADRLANG is the company, or else "NAME VORNAME" with the space only when both parts
            ' exist. Postcode, town and street follow, each preceded by ", " once the text is
            ' non-empty. Example: NAME "X", VORNAME "Y", PLZ "1010", ORT "Z" and STRASSE "S 1"
            ' give "X Y, 1010, Z, S 1".
            Dim x As String = dr("FIRMA").ToString
            If x = "" Then
                x = dr("NAME").ToString & _
                    IIf(dr("NAME").ToString = "" Or dr("VORNAME").ToString = "", "", " ") & _
                    dr("VORNAME").ToString
            End If
            x &= IIf(x = "", "", ", ") & dr("PLZ").ToString
            x &= IIf(x = "", "", ", ") & dr("ORT").ToString
            x &= IIf(x = "", "", ", ") & dr("STRASSE").ToString
            ' Ampersands become spaces and the text is cut to 70 characters before checkPatern
            ' handles it.
            x = Strings.Left(x.Replace("&", " "), 70)
            dt.Rows(i).Item("ADRLANG") = checkPatern(x)
            ' An account holder is built only when the bank record has none. It joins company,
            ' name, first name and suffix with single spaces, and the Trim removes the leading
            ' space left when the company is empty.
            If dt.Rows(i).Item("KONTOINHABER").ToString = "" Then
                x = dr("FIRMA").ToString & _
                    IIf(dr("NAME").ToString = "", "", " " & dr("NAME").ToString) & _
                    IIf(dr("VORNAME").ToString = "", "", " " & dr("VORNAME").ToString) & _
                    IIf(dr("NAMENSZUSATZ").ToString = "", "", " " & dr("NAMENSZUSATZ").ToString)
                x = Strings.Left(x.Trim.Replace("&", " "), 70)
                dt.Rows(i).Item("KONTOINHABER") = checkPatern(x)
            End If
        Next

        Dim tmp_file As String = ""
        Dim sFILE As String

        ' Both branches write a timestamped temporary file first. The file gets its final LS_ or
        ' UW_ name only after validation.
        If ar Then    'Sepa-Lastschrift

            tmp_file = folder_dav & "ObneZoSEPA008_" & CalbeTra.c_format.to_string(Now.Date, "yyyyMMdd") & "T" & CalbeTra.c_format.to_string(Now(), "HHmmss") & ".xml"

            Dim ret_code As Boolean = False
            ' The schema file name, kept as the control's Name, selects the writer. An unknown
            ' name leaves ret_code False, and so does a failing writer; both end the export
            ' without a further message here. The GBIC variants receive no control sum.
            Select Case bsiSepaXSD.Name
                Case "pain.008.001.02.xsd"
                    ret_code = SepaRech_008_001_02(tmp_file, dt, sumBetrag)
                Case "pain.008.001.08.xsd"
                    ret_code = SepaRech_008_001_08(tmp_file, dt, sumBetrag)
                Case "pain.008.002.02.xsd"
                    ret_code = SepaRech_008_002_02(tmp_file, dt, sumBetrag)
                Case "pain.008.001.02_GBIC_3.xsd"
                    ret_code = SepaRech_008_001_02_GBIC_3(tmp_file, dt)
                Case "pain.008.001.08_GBIC_5.xsd"
                    ret_code = SepaRech_008_001_08_GBIC_5(tmp_file, dt)
            End Select
            If Not ret_code Then
                DorlaVex.C_Data.ExecuteSQL("DROP TABLE #tmp_RJ")
                Exit Sub
            End If

            ' The schema path is relative to the working directory, and its includes are loaded
            ' from the same folder below.
            sFILE = "SepaXSD\" & bsiSepaXSD.Name
            ' The final name is prefix, cleaned purpose text, then a day-first date and time,
            ' unlike the year-first temporary name.
            file_dav = folder_dav & "LS_" & dateiname & "_" & CalbeTra.c_format.to_string(Now.Date, "ddMMyyyy") & "T" & _
                       CalbeTra.c_format.to_string(Now(), "HHmmss") & ".xml"

        Else         'Sepa-Überweisung

            tmp_file = folder_dav & "ObneZoSEPA001_" & CalbeTra.c_format.to_string(Now.Date, "yyyyMMdd") & "T" & CalbeTra.c_format.to_string(Now(), "HHmmss") & ".xml"

            Dim ret_code = False
            ' Same dispatch for the pain.001 schemas. Only the first three writers receive the
            ' control sum.
            Select Case bsiSepaXSD.Name
                Case "ISO.pain.001.001.03.austrian.003.xsd"
                    ret_code = SepaAbrech_001_001_03_003(tmp_file, dt, sumBetrag)
                Case "ISO.pain.001.001.03.austrian.004.xsd"
                    ret_code = SepaAbrech_001_001_03_004(tmp_file, dt, sumBetrag)
                Case "pain.001.002.03.xsd"
                    ret_code = SepaAbrech_001_002_03(tmp_file, dt, sumBetrag)
                Case "pain.001.001.03_GBIC_3.xsd"
                    ret_code = SepaAbrech_001_001_03_GBIC_3(tmp_file, dt)
                Case "pain.001.001.09_GBIC_5.xsd"
                    ret_code = SepaAbrech_001_001_09_GBIC_5(tmp_file, dt)
                Case "pain.001.001.09.xsd"
                    ret_code = SepaAbrech_001_001_09(tmp_file, dt)
            End Select
            If Not ret_code Then
                DorlaVex.C_Data.ExecuteSQL("DROP TABLE #tmp_RJ")
                Exit Sub
            End If
            sFILE = "SepaXSD\" & bsiSepaXSD.Name
            file_dav = folder_dav & "UW_" & dateiname & "_" & CalbeTra.c_format.to_string(Now.Date, "ddMMyyyy") & "T" & _
                         CalbeTra.c_format.to_string(Now(), "HHmmss") & ".xml"
        End If

        'some Logik für die Validate
        Dim myvar As XmlReaderSettings = New XmlReaderSettings()
        Dim myschema As System.Xml.Schema.XmlSchemaSet = New System.Xml.Schema.XmlSchemaSet()

        Try
        ' With a Nothing namespace, the target namespace is taken from the schema file itself.
        myschema.Add(Nothing, sFILE)
        ' The Exit For below limits this to the first schema. Its includes are read from the
        ' SepaXSD folder, not relative to the including file.
        For Each schema As XmlSchema In myschema.Schemas()
            Dim targetNamespace As String = schema.TargetNamespace
            'now we iterate any includes within the parent schema. they MUST have the same target namespace
            '(or none at all, but it should have the null entry created above for the "default" one.
            For Each ext As XmlSchemaExternal In schema.Includes
                If TypeOf ext Is XmlSchemaInclude Then
                    Dim include As XmlSchemaInclude = ext
                    myschema.Add(targetNamespace, "SepaXSD\" & include.SchemaLocation)
                End If
            Next
            Exit For
        Next

        ' Compiling here raises schema problems as exceptions before the export file is read.
        myschema.Compile()

        myvar.Schemas = myschema
        myvar.ValidationType = System.Xml.ValidationType.Schema
        AddHandler myvar.ValidationEventHandler, AddressOf booksSettingsValidationEventHandler
        ' Both texts are cleared before reading because the outcome below depends only on what
        ' this validation run puts into them.
        warSepa = ""
        errSepa = ""
        ' Reading to the end is what drives validation; the empty loop only advances the reader.
        Using reader As XmlReader = XmlReader.Create(tmp_file, myvar)
            While (reader.Read())
            End While
        End Using

        ' Only a file without errors is renamed. With errors it keeps its temporary name, which
        ' the error message shows.
        If errSepa = "" Then     'Datei verwendungsbereit (einwandfrei) weiter geben
            File.Move(tmp_file, file_dav)
        End If
        Catch
            ' Any exception while loading schemas, validating or renaming drops the temp table and
            ' is rethrown, so no payments are booked.
            DorlaVex.C_Data.ExecuteSQL("DROP TABLE #tmp_RJ")
            Throw
        End Try

        ' Warnings alone do not stop the export. The message names the final file if it was moved,
        ' otherwise the temporary one.
        If warSepa <> "" Then
            LanviVo.C_MssgBox.Meldung("IN-GL-26{" & IIf(errSepa = "", file_dav, tmp_file) & "}{" & ControlChars.CrLf & _
                                          "The following validation warning occurred:$ " & ControlChars.CrLf & _
                                          warSepa & "}", ucMssgBoxTyp.UmsPosWarn)
        End If


        ' Payments are booked only after the file was validated and moved, so a rejected file
        ' leaves the invoices open for another export.
        If errSepa = "" Then

            LanviVo.C_MssgBox.Meldung("IN-GL-25{" & file_dav & "}{}", ucMssgBoxTyp.UmsPosWarn)

            'und einbuchen

            For i As Integer = 0 To dt.Rows.Count - 1
                ' Writes one RECH_ZAHLUNG record per exported invoice with the computed date and
                ' amount. Because both amount formulas subtract the RECH_ZAHLUNG total, a later
                ' export of the same invoice only takes what remains. For direct debit the money
                ' goes from the customer's IBAN to uctIBAN, for credit transfer the other way
                ' round, with spaces removed.
                LanviVo.C_Layout.ExecuteFormatSQL("RECH_ZAHLUNG", "ID", "0", New Object(,) {{"ID_RECH_KOPF", dt.Rows(i).Item("ID_RECH_KOPF")}, _
                                                                                               {"ID_USERS", LanviVo.C_SharedData.ID_User}, _
                                                                                               {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User}, _
                                                                                               {"DATUM_ANDERUNG", "GETDATE()"}, _
                                                                                               {"ID_T_ZAHLART", id_zahlart}, _
                                                                                               {"DATUM_ZAHL", dt.Rows(i).Item("DATUM")}, _
                                                                                               {"BETRAG", dt.Rows(i).Item("BETRAG_BANKEINZUG")}, _
                                                                                               {"BEMERKUNG", "SEPA Export (" & CalbeTra.c_format.to_string(Now.Date, "dd.MM.yyyy") & ") : " & Path.GetFileName(file_dav)}, _
                                                                                               {"DATUM_EXPORT", Now.Date}, _
                                                                                               {"IBAN_FROM", IIf(ar, dt.Rows(i).Item("IBAN").ToString, uctIBAN.Value).ToString.Replace(" ", "")}, _
                                                                                               {"IBAN_TO", IIf(ar, uctIBAN.Value, dt.Rows(i).Item("IBAN").ToString).ToString.Replace(" ", "")}})
            Next


            ' Keeps the focused invoice, and in a detail view its focused sub-row, so RefreshGrid
            ' can restore the position. Without a focused row select_id stays 0.
            Dim select_id As Integer
            Dim select_id_sub As Integer = 0
            If IsNothing(focusedGv) Then
                If gvJournal.FocusedRowHandle >= 0 Then
                    select_id = gvJournal.GetFocusedRowCellValue("ID_RECH_KOPF")
                End If
            Else
                If focusedGv.FocusedRowHandle >= 0 Then
                    select_id = focusedGv.GetFocusedRowCellValue("ID_RECH_KOPF")
                    select_id_sub = focusedGv.GetFocusedRowCellValue("ID")
                End If
            End If
            RefreshGrid(select_id, select_id_sub)
        Else
            ' With errors no payments are booked, and the message points to the temporary file
            ' that failed.
            LanviVo.C_MssgBox.Meldung("IN-GL-26{" & tmp_file & "}{" & ControlChars.CrLf & _
                                          "The following critical validation errors occurred:$ " & ControlChars.CrLf & _
                                          errSepa & "}")
        End If


        ' Reached on both the success path and the validation-error path.
        DorlaVex.C_Data.ExecuteSQL("DROP TABLE #tmp_RJ")

    End Sub

End Class
