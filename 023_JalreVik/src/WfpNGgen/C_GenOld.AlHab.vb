' LoadAlHab reads the active rows of T_KAT_ADRESS that are flagged IST_RECHNUNG. For each row it
' appends 26 GeneratorColumn entries to the shared AlHAB list, and each entry carries a SQL
' expression over HAB plus the LEFT JOINs that expression needs. All columns of one row share a
' single join to HAB_RECH_DATA, matched on that row's ID and HAB.ID. Each column may also add its
' own lookup join onto ADR, VERTRAG_KOPF, T_ME, T_MWST, T_WAEHRUNG or a group list. Captions come
' from one batch of localized strings loaded up front, prefixed with the row's LANG text, and
' AllowAusgangRechData decides for IST_AUSGANGSRECHNUNG rows whether real expressions or the
' literal NULL are emitted.
Imports DorlaVex
Imports WfpLocCore

Namespace WfpNGgen
Partial Public Class C_GenOld

	''' <summary>
	''' Nothing here clears AlHAB, so each call appends another full set of columns for every
	''' matching row on top of whatever the list already holds.
	''' </summary>
	Protected Shared Sub LoadAlHab()
		' Every caption used below is fetched in this one call, and collang is then indexed by the
		' numeric key as a string, so any key used further down must appear in this list.
		Dim collang As Collection = C_Loc.LoadColString(0, "100,728,724,723,725,729,726,1836,1981,1835,2271,3462,3463,3464,1000,2483,1794,3312,3973,4123,4124,4125,4126,4127,4128,5173", "")

		' The text for key 5173 is appended to the base caption of each column that divides by
		' KURS (offsets 11 to 15), which keeps those captions distinct from their unconverted
		' counterparts.
		Dim undLauf_koslocRaw As String = collang("5173")

		' ISNULL(LANG,KURZ) supplies a caption prefix even when LANG is null, and
		' IST_AUSGANGSRECHNUNG is forced to 0 when null so the Boolean tests below always get a
		' value. ORDER BY LDNR fixes the loop index i, which the OriginalColumnId and OrigColId2
		' values depend on.
		Dim dtAdrKat As DataTable = C_Data.Table("SELECT ID,ISNULL(LANG,KURZ) AS LANG,TYP , ISNULL(IST_AUSGANGSRECHNUNG,0) IST_AUSGANGSRECHNUNG  FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")

		For i As Integer = 0 To dtAdrKat.Rows.Count - 1
			' Starts as True, so rows not marked IST_AUSGANGSRECHNUNG always get real expressions,
			' and only marked rows consult AllowAusgangRechData.
			Dim allowTaxBase As Boolean = True
			Dim lHabAlHabTMP As New List(Of GeneratorColumn)

			If dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG") = True Then
				allowTaxBase = AllowAusgangRechData()
			End If

			' TYP names every alias below and also becomes each column's Tag. The aliases stay
			' distinct across rows only while TYP values differ, because equal TYP values would
			' produce the same alias names twice.
			Dim HRDTableName As String = dtAdrKat.Rows(i)("TYP").ToString
			Dim HRDADR As String = "HRD_" & HRDTableName
			Dim HRDADR_ADR As String = "HRD_" & HRDTableName & "_ADR"
			Dim HRDADR_GR As String = "HRD_" & HRDTableName & "_GR"
			Dim HRD_Vertrag As String = "HRD_" & HRDTableName & "_VERTRAG"
			Dim HRD_Me As String = "HRD_" & HRDTableName & "_ME"
			Dim HRD_MWST As String = "HRD_" & HRDTableName & "_MWST"
			Dim HRD_Waehrung As String = "HRD_" & HRDTableName & "_WAEHRUNG"
			' The _MM alias joins T_ME a second time, using the unit stored in HAB_RECH_DATA or,
			' when that is null, HAB's own unit. Its flag columns choose which HAB quantity gets
			' priced.
			Dim HRD_MengeFrom As String = "HRD_" & HRDTableName & "_MM"

			' The row ID goes straight into the ON clause, so every column of this row reads only
			' the HAB_RECH_DATA record for this category and the current HAB row. Because this is
			' a LEFT JOIN, a HAB row without such a record yields NULLs instead of being dropped.
			Dim sJoinTemp As String = String.Format(" LEFT JOIN HAB_RECH_DATA {0} ON {0}.ID_T_KAT_ADRESS = {1} AND {0}.ID_HAB = HAB.ID", HRDADR, dtAdrKat.Rows(i)("ID"))

			' Column IDs are alHAB_ColumnID + ID * alAdrKat_FieldCount + offset; for example, with
			' a field count of 30, row ID 4 and offset 5, the ID is alHAB_ColumnID + 125. Offsets
			' run from 0 to 25, so the blocks for different IDs stay apart only while
			' alAdrKat_FieldCount is at least 26. OriginalColumnId and OrigColId2 use the loop
			' index i rather than the ID, and are set only for offsets 0 to 6.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 0, If(allowTaxBase, HRDADR_ADR & ".KURZBEZEICHNUNG", "NULL"), "", String.Format(" LEFT JOIN ADR {0} ON {0}.ID = " & HRDADR & ".ID_ADR", HRDADR_ADR), dtAdrKat.Rows(i)("LANG") & "-" & collang("728"), sJoinTemp) With {.OriginalColumnId = alAdrKat_FieldCount + i * 100 + 0, .OrigColId2 = alHAB_ColumnID + i * alAdrKat_FieldCount + 0})

			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 1, If(allowTaxBase, HRDADR & ".PREIS_EINH", "NULL"), "0.00", "", dtAdrKat.Rows(i)("LANG") & "-" & collang("724"), sJoinTemp) With {.OriginalColumnId = alAdrKat_FieldCount + i * 100 + 1, .OrigColId2 = alHAB_ColumnID + i * alAdrKat_FieldCount + 1})

			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 2, If(allowTaxBase, HRD_Vertrag & ".NUMMER", "NULL"), "", String.Format(" LEFT JOIN VERTRAG_KOPF {0} ON {0}.ID = " & HRDADR & ".ID_VERTRAG_KOPF", HRD_Vertrag), dtAdrKat.Rows(i)("LANG") & "-" & collang("729"), sJoinTemp) With {.OriginalColumnId = alAdrKat_FieldCount + i * 100 + 2, .OrigColId2 = alHAB_ColumnID + i * alAdrKat_FieldCount + 2})

			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 3, If(allowTaxBase, HRD_Me & ".KURZ", "NULL"), "", String.Format(" LEFT JOIN T_ME {0} ON {0}.ID = " & HRDADR & ".ID_T_ME", HRD_Me), dtAdrKat.Rows(i)("LANG") & "-" & collang("723"), sJoinTemp) With {.OriginalColumnId = alAdrKat_FieldCount + i * 100 + 3, .OrigColId2 = alHAB_ColumnID + i * alAdrKat_FieldCount + 3})

			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 4, If(allowTaxBase, HRD_MWST & ".KURZ", "NULL"), "", String.Format(" LEFT JOIN T_MWST {0} ON {0}.ID = " & HRDADR & ".ID_T_MWST", HRD_MWST), dtAdrKat.Rows(i)("LANG") & "-" & collang("726"), sJoinTemp) With {.OriginalColumnId = alAdrKat_FieldCount + i * 100 + 4, .OrigColId2 = alHAB_ColumnID + i * alAdrKat_FieldCount + 4})

			' In the quantity CASE, the first T_ME flag equal to 1 wins, checked in the order FM,
			' RM, ATTO, SRM, MWH, TRANSP, LUTRO. If none is set, HAB.MENGE is used only when the
			' chosen unit is HAB's own unit; otherwise the result is NULL, which makes the amount
			' NULL. For rows not marked IST_AUSGANGSRECHNUNG the "-1*" prefix negates the amount,
			' so quantity 10 at price 5 gives -50.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 5, If(allowTaxBase, IIf(dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG"), "", "-1*") & "(CASE WHEN " & HRD_MengeFrom & ".FM=1 THEN HAB.KUBATUR WHEN " & HRD_MengeFrom & ".RM=1 THEN HAB.MENGE_RM WHEN " & HRD_MengeFrom & ".ATTO=1 THEN HAB.MENGE_ATTO WHEN " & HRD_MengeFrom & ".SRM=1 THEN HAB.MENGE_SRM WHEN " & HRD_MengeFrom & ".MWH=1 THEN HAB.MENGE_MWH WHEN " & HRD_MengeFrom & ".TRANSP=1 THEN HAB.MENGE_TRANSP WHEN " & HRD_MengeFrom & ".LUTRO=1 THEN HAB.MENGE_LUTRO WHEN " & HRD_MengeFrom & ".ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" & "*" & HRDADR & ".PREIS_EINH", "NULL"), "0.00", " LEFT JOIN T_ME " & HRD_MengeFrom & " ON " & HRD_MengeFrom & ".ID = ISNULL(" & HRDADR & ".ID_T_ME,HAB.ID_T_ME)", dtAdrKat.Rows(i)("LANG") & "-" & collang("725"), sJoinTemp) With {.OriginalColumnId = alAdrKat_FieldCount + i * 100 + 5, .OrigColId2 = alHAB_ColumnID + i * alAdrKat_FieldCount + 5, .ColAgregateTyp = "SUM"})

			' Divides the summed amount by SUM(HAB.KUBATUR) and returns NULL when that sum is 0,
			' which avoids division by zero. For example, rows with KUBATUR 10 and 30 and amounts
			' 200 and 400 give 600/40 = 15. The expression aggregates on its own, so it only works
			' inside a grouped query.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 6, If(allowTaxBase, "CASE WHEN SUM(HAB.KUBATUR) = 0 THEN NULL ELSE SUM(" & IIf(dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG"), "", "-1*") & "(CASE WHEN " & HRD_MengeFrom & ".FM=1 THEN HAB.KUBATUR WHEN " & HRD_MengeFrom & ".RM=1 THEN HAB.MENGE_RM WHEN " & HRD_MengeFrom & ".ATTO=1 THEN HAB.MENGE_ATTO WHEN " & HRD_MengeFrom & ".SRM=1 THEN HAB.MENGE_SRM WHEN " & HRD_MengeFrom & ".MWH=1 THEN HAB.MENGE_MWH WHEN " & HRD_MengeFrom & ".TRANSP=1 THEN HAB.MENGE_TRANSP WHEN " & HRD_MengeFrom & ".LUTRO=1 THEN HAB.MENGE_LUTRO WHEN " & HRD_MengeFrom & ".ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" & "*" & HRDADR & ".PREIS_EINH" & ")/SUM(HAB.KUBATUR) END", "NULL"), "0.00", " LEFT JOIN T_ME " & HRD_MengeFrom & " ON " & HRD_MengeFrom & ".ID = ISNULL(" & HRDADR & ".ID_T_ME,HAB.ID_T_ME)", dtAdrKat.Rows(i)("LANG") & "-" & collang("1835"), sJoinTemp) With {.OriginalColumnId = alAdrKat_FieldCount + i * 100 + 6, .OrigColId2 = alHAB_ColumnID + i * alAdrKat_FieldCount + 6, .ColAgregateTyp = "SUM"})

			' Each price part is wrapped in ISNULL(...,0), so a missing part counts as 0 instead
			' of nulling the total; for example, 12 + NULL + -0.5 gives 11.5. Offset 1, by
			' contrast, returns NULL whenever PREIS_EINH is NULL.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 7, If(allowTaxBase, "ISNULL(" & HRDADR & ".PREIS_EINH,0) + ISNULL(" & HRDADR & ".PREIS_EINH_ABSCHLAG,0) + ISNULL(" & HRDADR & ".PREIS_EINH_SKONTO,0)", "NULL"), "0.00", "", dtAdrKat.Rows(i)("LANG") & "-" & collang("3462"), sJoinTemp))
			' Uses the same quantity selection and sign as offset 5, but multiplies by the
			' three-part price from offset 7 instead of PREIS_EINH alone.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 8, If(allowTaxBase, IIf(dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG"), "", "-1*") & "(CASE WHEN " & HRD_MengeFrom & ".FM=1 THEN HAB.KUBATUR WHEN " & HRD_MengeFrom & ".RM=1 THEN HAB.MENGE_RM WHEN " & HRD_MengeFrom & ".ATTO=1 THEN HAB.MENGE_ATTO WHEN " & HRD_MengeFrom & ".SRM=1 THEN HAB.MENGE_SRM WHEN " & HRD_MengeFrom & ".MWH=1 THEN HAB.MENGE_MWH WHEN " & HRD_MengeFrom & ".TRANSP=1 THEN HAB.MENGE_TRANSP WHEN " & HRD_MengeFrom & ".LUTRO=1 THEN HAB.MENGE_LUTRO WHEN " & HRD_MengeFrom & ".ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" & "*(ISNULL(" & HRDADR & ".PREIS_EINH,0) + ISNULL(" & HRDADR & ".PREIS_EINH_ABSCHLAG,0) + ISNULL(" & HRDADR & ".PREIS_EINH_SKONTO,0))", "NULL"), "0.00", " LEFT JOIN T_ME " & HRD_MengeFrom & " ON " & HRD_MengeFrom & ".ID = ISNULL(" & HRDADR & ".ID_T_ME,HAB.ID_T_ME)", dtAdrKat.Rows(i)("LANG") & "-" & collang("3463"), sJoinTemp) With {.ColAgregateTyp = "SUM"})

			' Reads NUMMER through the same ADR alias and join text as offset 0.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 9, If(allowTaxBase, HRDADR_ADR & ".NUMMER", "NULL"), "", String.Format(" LEFT JOIN ADR {0} ON {0}.ID = " & HRDADR & ".ID_ADR", HRDADR_ADR), dtAdrKat.Rows(i)("LANG") & "-" & collang("728") & " " & collang("2483"), sJoinTemp))
			' The subquery builds, for each ADR row, a comma-separated list of T_GR_ADRESS short
			' names via FOR XML PATH. STUFF(...,1,2,'') removes the leading ", ", so ", A, B"
			' becomes "A, B", and an address with no groups gets NULL.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 10, If(allowTaxBase, HRDADR_GR & ".GR", "NULL"), "", " LEFT JOIN (SELECT ADR.ID, STUFF((SELECT ', ' + LTRIM(RTRIM(T_GR_ADRESS.KURZ)) FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') GR FROM ADR) " & HRDADR_GR & " ON " & HRDADR_GR & ".ID = " & HRDADR & ".ID_ADR", dtAdrKat.Rows(i)("LANG") & "-" & collang("728") & " " & collang("1794"), sJoinTemp))

			' Works like offset 6, except each row's amount is first divided by KURS, with a null
			' or zero KURS treated as 1. An amount of 120 at KURS 1.2 contributes 100, while at
			' KURS 0 it contributes 120.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 11, If(allowTaxBase, "CASE WHEN SUM(HAB.KUBATUR) = 0 THEN NULL ELSE SUM(" & IIf(dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG"), "", "-1*") & "(CASE WHEN " & HRD_MengeFrom & ".FM=1 THEN HAB.KUBATUR WHEN " & HRD_MengeFrom & ".RM=1 THEN HAB.MENGE_RM WHEN " & HRD_MengeFrom & ".ATTO=1 THEN HAB.MENGE_ATTO WHEN " & HRD_MengeFrom & ".SRM=1 THEN HAB.MENGE_SRM WHEN " & HRD_MengeFrom & ".MWH=1 THEN HAB.MENGE_MWH WHEN " & HRD_MengeFrom & ".TRANSP=1 THEN HAB.MENGE_TRANSP WHEN " & HRD_MengeFrom & ".LUTRO=1 THEN HAB.MENGE_LUTRO WHEN " & HRD_MengeFrom & ".ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" & "*" & HRDADR & ".PREIS_EINH/CASE WHEN ISNULL(" & HRDADR & ".KURS,0) = 0 THEN 1 ELSE " & HRDADR & ".KURS END" & ")/SUM(HAB.KUBATUR) END", "NULL"), "0.00", " LEFT JOIN T_ME " & HRD_MengeFrom & " ON " & HRD_MengeFrom & ".ID = ISNULL(" & HRDADR & ".ID_T_ME,HAB.ID_T_ME)", dtAdrKat.Rows(i)("LANG") & "-" & collang("1835") & " " & undLauf_koslocRaw, sJoinTemp) With {.ColAgregateTyp = "SUM"})

			' Takes the per-row amount from offset 5 and divides it by KURS under the same rule
			' that a null or zero KURS counts as 1.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 12, If(allowTaxBase, IIf(dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG"), "", "-1*") & "(CASE WHEN " & HRD_MengeFrom & ".FM=1 THEN HAB.KUBATUR WHEN " & HRD_MengeFrom & ".RM=1 THEN HAB.MENGE_RM WHEN " & HRD_MengeFrom & ".ATTO=1 THEN HAB.MENGE_ATTO WHEN " & HRD_MengeFrom & ".SRM=1 THEN HAB.MENGE_SRM WHEN " & HRD_MengeFrom & ".MWH=1 THEN HAB.MENGE_MWH WHEN " & HRD_MengeFrom & ".TRANSP=1 THEN HAB.MENGE_TRANSP WHEN " & HRD_MengeFrom & ".LUTRO=1 THEN HAB.MENGE_LUTRO WHEN " & HRD_MengeFrom & ".ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" & "*" & HRDADR & ".PREIS_EINH/CASE WHEN ISNULL(" & HRDADR & ".KURS,0) = 0 THEN 1 ELSE " & HRDADR & ".KURS" & " END", "NULL"), "0.00", " LEFT JOIN T_ME " & HRD_MengeFrom & " ON " & HRD_MengeFrom & ".ID = ISNULL(" & HRDADR & ".ID_T_ME,HAB.ID_T_ME)", dtAdrKat.Rows(i)("LANG") & "-" & collang("725") & " " & undLauf_koslocRaw, sJoinTemp) With {.ColAgregateTyp = "SUM"})

			' Combines the three-part price of offset 8 with the KURS division of offset 12.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 13, If(allowTaxBase, IIf(dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG"), "", "-1*") & "(CASE WHEN " & HRD_MengeFrom & ".FM=1 THEN HAB.KUBATUR WHEN " & HRD_MengeFrom & ".RM=1 THEN HAB.MENGE_RM WHEN " & HRD_MengeFrom & ".ATTO=1 THEN HAB.MENGE_ATTO WHEN " & HRD_MengeFrom & ".SRM=1 THEN HAB.MENGE_SRM WHEN " & HRD_MengeFrom & ".MWH=1 THEN HAB.MENGE_MWH WHEN " & HRD_MengeFrom & ".TRANSP=1 THEN HAB.MENGE_TRANSP WHEN " & HRD_MengeFrom & ".LUTRO=1 THEN HAB.MENGE_LUTRO WHEN " & HRD_MengeFrom & ".ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" & "*(ISNULL(" & HRDADR & ".PREIS_EINH,0) + ISNULL(" & HRDADR & ".PREIS_EINH_ABSCHLAG,0) + ISNULL(" & HRDADR & ".PREIS_EINH_SKONTO,0))/CASE WHEN ISNULL(" & HRDADR & ".KURS,0) = 0 THEN 1 ELSE " & HRDADR & ".KURS" & " END", "NULL"), "0.00", " LEFT JOIN T_ME " & HRD_MengeFrom & " ON " & HRD_MengeFrom & ".ID = ISNULL(" & HRDADR & ".ID_T_ME,HAB.ID_T_ME)", dtAdrKat.Rows(i)("LANG") & "-" & collang("3463") & " " & undLauf_koslocRaw, sJoinTemp) With {.ColAgregateTyp = "SUM"})
			' Gives the unit price alone, converted by KURS; offset 15 does the same for the
			' three-part price.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 14, If(allowTaxBase, HRDADR & ".PREIS_EINH/CASE WHEN ISNULL(" & HRDADR & ".KURS,0) = 0 THEN 1 ELSE " & HRDADR & ".KURS" & " END", "NULL"), "0.00", "", dtAdrKat.Rows(i)("LANG") & "-" & collang("724") & " " & undLauf_koslocRaw, sJoinTemp))
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 15, If(allowTaxBase, "(ISNULL(" & HRDADR & ".PREIS_EINH,0) + ISNULL(" & HRDADR & ".PREIS_EINH_ABSCHLAG,0) + ISNULL(" & HRDADR & ".PREIS_EINH_SKONTO,0))/CASE WHEN ISNULL(" & HRDADR & ".KURS,0) = 0 THEN 1 ELSE " & HRDADR & ".KURS" & " END", "NULL"), "0.00", "", dtAdrKat.Rows(i)("LANG") & "-" & collang("3462") & " " & undLauf_koslocRaw, sJoinTemp))
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 16, If(allowTaxBase, HRD_Waehrung & ".KURZ", "NULL"), "", String.Format(" LEFT JOIN T_WAEHRUNG {0} ON {0}.ID = " & HRDADR & ".ID_T_WAEHRUNG", HRD_Waehrung), dtAdrKat.Rows(i)("LANG") & "-" & collang("3312"), sJoinTemp))
			' Shows KURS unconverted, formatted with four decimals rather than the two used for
			' amounts.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 17, If(allowTaxBase, HRDADR & ".KURS", "NULL"), "0.0000", "", dtAdrKat.Rows(i)("LANG") & "-" & collang("3973"), sJoinTemp))

			' Offsets 18 to 23 share one pattern: the summed signed amount divided by the sum of a
			' single HAB quantity (ATTO, LUTRO, RM, SRM, MWH, TRANSP), or NULL when that sum is 0.
			' The numerator uses whichever quantity the unit flags choose, so the divisor need not
			' be the quantity that was priced. Unlike offsets 6 and 11, these columns set no
			' ColAgregateTyp.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 18, If(allowTaxBase, "CASE WHEN SUM(HAB.MENGE_ATTO) = 0 THEN NULL ELSE SUM(" & IIf(dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG"), "", "-1*") & "(CASE WHEN " & HRD_MengeFrom & ".FM=1 THEN HAB.KUBATUR WHEN " & HRD_MengeFrom & ".RM=1 THEN HAB.MENGE_RM WHEN " & HRD_MengeFrom & ".ATTO=1 THEN HAB.MENGE_ATTO WHEN " & HRD_MengeFrom & ".SRM=1 THEN HAB.MENGE_SRM WHEN " & HRD_MengeFrom & ".MWH=1 THEN HAB.MENGE_MWH WHEN " & HRD_MengeFrom & ".TRANSP=1 THEN HAB.MENGE_TRANSP WHEN " & HRD_MengeFrom & ".LUTRO=1 THEN HAB.MENGE_LUTRO WHEN " & HRD_MengeFrom & ".ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" & "*" & HRDADR & ".PREIS_EINH" & ")/SUM(HAB.MENGE_ATTO) END", "NULL"), "0.00", " LEFT JOIN T_ME " & HRD_MengeFrom & " ON " & HRD_MengeFrom & ".ID = ISNULL(" & HRDADR & ".ID_T_ME,HAB.ID_T_ME)", dtAdrKat.Rows(i)("LANG") & "-" & collang("4123"), sJoinTemp))
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 19, If(allowTaxBase, "CASE WHEN SUM(HAB.MENGE_LUTRO) = 0 THEN NULL ELSE SUM(" & IIf(dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG"), "", "-1*") & "(CASE WHEN " & HRD_MengeFrom & ".FM=1 THEN HAB.KUBATUR WHEN " & HRD_MengeFrom & ".RM=1 THEN HAB.MENGE_RM WHEN " & HRD_MengeFrom & ".ATTO=1 THEN HAB.MENGE_ATTO WHEN " & HRD_MengeFrom & ".SRM=1 THEN HAB.MENGE_SRM WHEN " & HRD_MengeFrom & ".MWH=1 THEN HAB.MENGE_MWH WHEN " & HRD_MengeFrom & ".TRANSP=1 THEN HAB.MENGE_TRANSP WHEN " & HRD_MengeFrom & ".LUTRO=1 THEN HAB.MENGE_LUTRO WHEN " & HRD_MengeFrom & ".ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" & "*" & HRDADR & ".PREIS_EINH" & ")/SUM(HAB.MENGE_LUTRO) END", "NULL"), "0.00", " LEFT JOIN T_ME " & HRD_MengeFrom & " ON " & HRD_MengeFrom & ".ID = ISNULL(" & HRDADR & ".ID_T_ME,HAB.ID_T_ME)", dtAdrKat.Rows(i)("LANG") & "-" & collang("4124"), sJoinTemp))
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 20, If(allowTaxBase, "CASE WHEN SUM(HAB.MENGE_RM) = 0 THEN NULL ELSE SUM(" & IIf(dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG"), "", "-1*") & "(CASE WHEN " & HRD_MengeFrom & ".FM=1 THEN HAB.KUBATUR WHEN " & HRD_MengeFrom & ".RM=1 THEN HAB.MENGE_RM WHEN " & HRD_MengeFrom & ".ATTO=1 THEN HAB.MENGE_ATTO WHEN " & HRD_MengeFrom & ".SRM=1 THEN HAB.MENGE_SRM WHEN " & HRD_MengeFrom & ".MWH=1 THEN HAB.MENGE_MWH WHEN " & HRD_MengeFrom & ".TRANSP=1 THEN HAB.MENGE_TRANSP WHEN " & HRD_MengeFrom & ".LUTRO=1 THEN HAB.MENGE_LUTRO WHEN " & HRD_MengeFrom & ".ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" & "*" & HRDADR & ".PREIS_EINH" & ")/SUM(HAB.MENGE_RM) END", "NULL"), "0.00", " LEFT JOIN T_ME " & HRD_MengeFrom & " ON " & HRD_MengeFrom & ".ID = ISNULL(" & HRDADR & ".ID_T_ME,HAB.ID_T_ME)", dtAdrKat.Rows(i)("LANG") & "-" & collang("4125"), sJoinTemp))
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 21, If(allowTaxBase, "CASE WHEN SUM(HAB.MENGE_SRM) = 0 THEN NULL ELSE SUM(" & IIf(dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG"), "", "-1*") & "(CASE WHEN " & HRD_MengeFrom & ".FM=1 THEN HAB.KUBATUR WHEN " & HRD_MengeFrom & ".RM=1 THEN HAB.MENGE_RM WHEN " & HRD_MengeFrom & ".ATTO=1 THEN HAB.MENGE_ATTO WHEN " & HRD_MengeFrom & ".SRM=1 THEN HAB.MENGE_SRM WHEN " & HRD_MengeFrom & ".MWH=1 THEN HAB.MENGE_MWH WHEN " & HRD_MengeFrom & ".TRANSP=1 THEN HAB.MENGE_TRANSP WHEN " & HRD_MengeFrom & ".LUTRO=1 THEN HAB.MENGE_LUTRO WHEN " & HRD_MengeFrom & ".ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" & "*" & HRDADR & ".PREIS_EINH" & ")/SUM(HAB.MENGE_SRM) END", "NULL"), "0.00", " LEFT JOIN T_ME " & HRD_MengeFrom & " ON " & HRD_MengeFrom & ".ID = ISNULL(" & HRDADR & ".ID_T_ME,HAB.ID_T_ME)", dtAdrKat.Rows(i)("LANG") & "-" & collang("4126"), sJoinTemp))
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 22, If(allowTaxBase, "CASE WHEN SUM(HAB.MENGE_MWH) = 0 THEN NULL ELSE SUM(" & IIf(dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG"), "", "-1*") & "(CASE WHEN " & HRD_MengeFrom & ".FM=1 THEN HAB.KUBATUR WHEN " & HRD_MengeFrom & ".RM=1 THEN HAB.MENGE_RM WHEN " & HRD_MengeFrom & ".ATTO=1 THEN HAB.MENGE_ATTO WHEN " & HRD_MengeFrom & ".SRM=1 THEN HAB.MENGE_SRM WHEN " & HRD_MengeFrom & ".MWH=1 THEN HAB.MENGE_MWH WHEN " & HRD_MengeFrom & ".TRANSP=1 THEN HAB.MENGE_TRANSP WHEN " & HRD_MengeFrom & ".LUTRO=1 THEN HAB.MENGE_LUTRO WHEN " & HRD_MengeFrom & ".ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" & "*" & HRDADR & ".PREIS_EINH" & ")/SUM(HAB.MENGE_MWH) END", "NULL"), "0.00", " LEFT JOIN T_ME " & HRD_MengeFrom & " ON " & HRD_MengeFrom & ".ID = ISNULL(" & HRDADR & ".ID_T_ME,HAB.ID_T_ME)", dtAdrKat.Rows(i)("LANG") & "-" & collang("4127"), sJoinTemp))
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 23, If(allowTaxBase, "CASE WHEN SUM(HAB.MENGE_TRANSP) = 0 THEN NULL ELSE SUM(" & IIf(dtAdrKat.Rows(i)("IST_AUSGANGSRECHNUNG"), "", "-1*") & "(CASE WHEN " & HRD_MengeFrom & ".FM=1 THEN HAB.KUBATUR WHEN " & HRD_MengeFrom & ".RM=1 THEN HAB.MENGE_RM WHEN " & HRD_MengeFrom & ".ATTO=1 THEN HAB.MENGE_ATTO WHEN " & HRD_MengeFrom & ".SRM=1 THEN HAB.MENGE_SRM WHEN " & HRD_MengeFrom & ".MWH=1 THEN HAB.MENGE_MWH WHEN " & HRD_MengeFrom & ".TRANSP=1 THEN HAB.MENGE_TRANSP WHEN " & HRD_MengeFrom & ".LUTRO=1 THEN HAB.MENGE_LUTRO WHEN " & HRD_MengeFrom & ".ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" & "*" & HRDADR & ".PREIS_EINH" & ")/SUM(HAB.MENGE_TRANSP) END", "NULL"), "0.00", " LEFT JOIN T_ME " & HRD_MengeFrom & " ON " & HRD_MengeFrom & ".ID = ISNULL(" & HRDADR & ".ID_T_ME,HAB.ID_T_ME)", dtAdrKat.Rows(i)("LANG") & "-" & collang("4128"), sJoinTemp))
			' Offsets 24 and 25 read EMAIL and TECH_EMAIL through the same ADR alias as offset 0.
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 24, If(allowTaxBase, HRDADR_ADR & ".EMAIL", "NULL"), "", String.Format(" LEFT JOIN ADR {0} ON {0}.ID = " & HRDADR & ".ID_ADR", HRDADR_ADR), dtAdrKat.Rows(i)("LANG") & "-" & collang("728") & " " & collang("100"), sJoinTemp))
			lHabAlHabTMP.Add(New GeneratorColumn(alHAB_ColumnID + dtAdrKat.Rows(i)("ID") * alAdrKat_FieldCount + 25, If(allowTaxBase, HRDADR_ADR & ".TECH_EMAIL", "NULL"), "", String.Format(" LEFT JOIN ADR {0} ON {0}.ID = " & HRDADR & ".ID_ADR", HRDADR_ADR), dtAdrKat.Rows(i)("LANG") & "-" & collang("728") & " " & collang("2271"), sJoinTemp))

			' Tags every column of this row with its TYP, the same value the aliases were built
			' from.
			For Each lHab In lHabAlHabTMP
				lHab.Tag = HRDTableName
			Next

			' Columns are added only after all 26 have been built and tagged, so each row's block
			' lands contiguously in AlHAB in offset order.
			AlHAB.AddRange(lHabAlHabTMP.ToList)
		Next

	End Sub
End Class
End Namespace
