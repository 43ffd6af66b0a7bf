' Builds the contract columns for the statistics generator and appends them to the shared
' alHabVertrag list. It reads each billing address category from T_KAT_ADRESS and adds one block
' of GeneratorColumn entries per category. A block starts with a column that joins HAB_RECH_DATA
' for that category. Next comes a column that joins VERTRAG_KOPF through it, followed by value
' columns for the contract header, its lookup tables, the VERTRAG_KOPF_FREE free fields and the
' place-of-fulfilment data. Column ids come from the category ID, while OriginalColumnId and
' OrigColId2 come from the loop position.
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc

Imports LanreTo.C_GenStats

Namespace WfpNGgen
Partial Public Class C_GenOld

#Region "make stats"
    ''' <summary>
    ''' Appends to alHabVertrag without clearing it first, so a second call adds every block again
    ''' with the same ids.
    ''' </summary>
    Protected Shared Sub LoadAlHab_VermVertrag()

        ' Only text 2871 is read from this collection; it is the prefix of each block's group
        ' title.
        Dim colTexte = LoadColString(0, "2871", "")
        ' Caption texts for the individual columns, read below by key string, for example
        ' cMitNull("762"). Every key used further down is in this request list, so adding a column
        ' with a new caption means adding its key here too.
        Dim cMitNull As Collection = LoadColString(0, " 60, 61, 62, 63, 73, 90,91, 118, 120, 122, 367, 489, 491, 497, 575, 680, 681, 682, 683 ,684, 685, 686, 687, 688, 689, 690, 691, 692, 695, 720, 721, 723, 725, 726, 734, 735, 752, 757, 759, 760, 762, 763, 764, 767, 768, 769, 770, 771, 772, 773, 774, 775, 776, 777, 778, 779, 780, 781, 782, 783, 784, 785, 786, 796, 804, 805, 806, 807, 808, 809, 810, 869, 945,947, 1000, 1002, 1004, 1006, 1007, 1009, 1010, 1011, 1070, 1071, 1546, 1556, 1557, 1562, 1550, 1764,1797, 1817, 1818, 1819, 1820, 1821, 1845, 1846, 1874, 1875, 1970, 1971, 1972, 1973, 1974, 1975, 2152, 2155, 2156, 2157, 2158, 2159, 2160, 2161,2224,2682,2683,2684,2768,2182", "")

        ' Base of the whole id range; each category's block is placed at this value plus its ID
        ' times alAdrKat_FieldCount.
        Dim xColId14 = alHabVertrag_ColumnID
        ' Keeps only categories not marked UNZULASSIG and marked IST_RECHNUNG, reading null flags
        ' as 0. LANG falls back from BEZEICHNUNG_VERTRAG to LANG to KURZ. LV_TYP is built from the
        ' first two characters of KURZ, so KURZ "AB" gives "(HVVTKAB)". Ordering by LDNR fixes the
        ' loop index i, so a change in row order shifts OriginalColumnId and OrigColId2 but not
        ' the column ids.
        Dim DtsTmp = Table("SELECT ID, ISNUll(BEZEICHNUNG_VERTRAG ,ISNULL(LANG,KURZ)) AS LANG ,TYP, '(HVVTK'+ LEFT(KURZ,2) + ')'  LV_TYP , ISNULL(IST_AUSGANGSRECHNUNG,0) IST_AUSGANGSRECHNUNG  FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
        For i = 0 To DtsTmp.Rows.Count - 1
            ' Defaults to selecting real values; only categories flagged as outgoing invoices
            ' consult AllowAusgangRechData.
            Dim IstAusganfsrech As Boolean = True
            ' When this ends up False, every value column of the block selects the literal NULL,
            ' but all joins are still added, so the column layout stays the same.
            If DtsTmp.Rows(i)("IST_AUSGANGSRECHNUNG") = True Then IstAusganfsrech = AllowAusgangRechData()

            ' The table aliases are derived from TYP, and all blocks end up in one list. The joins
            ' of two categories are therefore kept apart only as long as their TYP values differ.
            Dim xKopfDat As String = "HRD_VK_" & DtsTmp.Rows(i)("TYP")
            Dim xKopfVertrag As String = "HVVTK_" & DtsTmp.Rows(i)("TYP")
            Dim xKopfFreeVertrag As String = "HVVTKFREE_" & DtsTmp.Rows(i)("TYP")

            ' Picks the HAB_RECH_DATA row for this category and the current HAB row; the category
            ' ID is written into the SQL as a number taken from the query result.
            Dim JoinHAB_RECH_DATA As String = $" LEFT JOIN HAB_RECH_DATA {xKopfDat} ON {xKopfDat}.ID_T_KAT_ADRESS = {DtsTmp.Rows(i)("ID")} AND {xKopfDat}.ID_HAB = HAB.ID"
            ' Base column of the block: it has no expression and parent 0, sits under the "basis"
            ' group, and only contributes the HAB_RECH_DATA join. Its OriginalColumnId is 13000 +
            ' i*300, so the third row (i = 2) gets 13600 and its children count up from 13601.
            alHabVertrag.Add(New GeneratorColumn(CStr(xColId14 + (DtsTmp.Rows(i)("ID") * alAdrKat_FieldCount)), "", "", JoinHAB_RECH_DATA, "",
                                                  0, "", New StringsColumn("basis")) _
                                                        With {.OriginalColumnId = 13000 + i * 300, .OrigColId2 = xColId14 + (i * alAdrKat_FieldCount)})

            ' Position-based twin of xCol. It uses i where xCol uses the database ID, so for ID 5
            ' at position 0, xCol is base + 5*alAdrKat_FieldCount + 1 while HABCOLID is base + 1.
            Dim HABCOLID = (xColId14 + (i * alAdrKat_FieldCount)) + 1

            ' The highest offset used below is xCol + 52, which is 53 above the block base.
            ' alAdrKat_FieldCount must therefore be at least 54, or the blocks of consecutive IDs
            ' would share column ids.
            Dim xCol As Integer = (xColId14 + (DtsTmp.Rows(i)("ID") * alAdrKat_FieldCount)) + 1


            ' Title is text 2871, a dash, the category name and LV_TYP. LV_TYP alone serves as the
            ' group key, so categories with the same first two KURZ characters share a key.
            Dim g As StringsColumn = StringsColumn.GroupColumn(colTexte("2871") & "-" & DtsTmp.Rows(i)("LANG").ToString & " " & DtsTmp.Rows(i)("LV_TYP").ToString() _
                           , DtsTmp.Rows(i)("LV_TYP").ToString)

            ' Joins the contract header through the xKopfDat alias that the base column
            ' introduces, and names that base column as its parent. It selects no value itself.
            alHabVertrag.Add(New GeneratorColumn($"{xCol}", "", "", $" LEFT JOIN VERTRAG_KOPF {xKopfVertrag} ON {xKopfVertrag}.ID={xKopfDat}.ID_VERTRAG_KOPF", "",
                                                  xColId14 + (DtsTmp.Rows(i)("ID") * alAdrKat_FieldCount), "", g) _
                                                        With {.OriginalColumnId = 13000 + i * 300 + 1, .OrigColId2 = HABCOLID})

            ' Pattern for all following value columns: id xCol + n, the field or NULL, a format,
            ' an optional extra join, a caption, a parent, OriginalColumnId 13000 + i*300 + 1 + n
            ' and OrigColId2 HABCOLID + n. For i = 2 and n = 2 this gives OriginalColumnId 13603.
            alHabVertrag.Add(New GeneratorColumn(xCol + 2, If(IstAusganfsrech, xKopfVertrag & ".NUMMER", "NULL"), "", "", cMitNull("762"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 2,
                .OrigColId2 = HABCOLID + 2})

            alHabVertrag.Add(New GeneratorColumn(xCol + 3, If(IstAusganfsrech, xKopfVertrag & ".VERTRAG_NR_EXTERN", "NULL"), "", "", cMitNull("2182"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 3,
                .OrigColId2 = HABCOLID + 3})

            ' Date fields carry the display format dd.MM.yyyy; text fields pass an empty format.
            alHabVertrag.Add(New GeneratorColumn(xCol + 4, If(IstAusganfsrech, xKopfVertrag & ".DATUM_GESPERRT", "NULL"), "dd.MM.yyyy", "", cMitNull("806"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 4,
                .OrigColId2 = HABCOLID + 4})

            ' Each user reference joins USERS under its own suffixed alias, so the locked,
            ' released and closed users resolve independently of each other.
            alHabVertrag.Add(New GeneratorColumn(xCol + 5, If(IstAusganfsrech, xKopfVertrag & "_USERS_GESPERRT.KURZ", "NULL"), "", " LEFT JOIN USERS " & xKopfVertrag & "_USERS_GESPERRT ON " & xKopfVertrag & "_USERS_GESPERRT.ID = " _
             & xKopfVertrag & ".ID_USERS_GESPERRT", cMitNull("807"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 5,
                .OrigColId2 = HABCOLID + 5})

            alHabVertrag.Add(New GeneratorColumn(xCol + 6, If(IstAusganfsrech, xKopfVertrag & ".DATUM_FREIGABE", "NULL"), "dd.MM.yyyy", "", cMitNull("808"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 6,
                .OrigColId2 = HABCOLID + 6})

            alHabVertrag.Add(New GeneratorColumn(xCol + 7, If(IstAusganfsrech, xKopfVertrag & "_USERS_FREIGABE.KURZ", "NULL"), "", " LEFT JOIN USERS " & xKopfVertrag & "_USERS_FREIGABE ON " & xKopfVertrag & "_USERS_FREIGABE.ID = " _
             & xKopfVertrag & ".ID_USERS_FREIGABE", cMitNull("809"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 7,
                .OrigColId2 = HABCOLID + 7})

            alHabVertrag.Add(New GeneratorColumn(xCol + 8, If(IstAusganfsrech, xKopfVertrag & ".DATUM_ABGESCHLOSSEN", "NULL"), "dd.MM.yyyy", "", cMitNull("804"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 8,
                .OrigColId2 = HABCOLID + 8})

            alHabVertrag.Add(New GeneratorColumn(xCol + 9, If(IstAusganfsrech, xKopfVertrag & "_USERS_ABGESCHLOSSEN.KURZ", "NULL"), "", " LEFT JOIN USERS " & xKopfVertrag & "_USERS_ABGESCHLOSSEN ON " & xKopfVertrag & "_USERS_ABGESCHLOSSEN.ID = " _
             & xKopfVertrag & ".ID_USERS_ABGESCHLOSSEN", cMitNull("805"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 9,
                .OrigColId2 = HABCOLID + 9})

            alHabVertrag.Add(New GeneratorColumn(xCol + 10, If(IstAusganfsrech, xKopfVertrag & ".DATUM_VERTRAG", "NULL"), "dd.MM.yyyy", "", cMitNull("764"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 10,
                .OrigColId2 = HABCOLID + 10})

            ' This column carries the T_RECHNUNGSART join; the next column reuses that alias and
            ' names this column as its parent.
            alHabVertrag.Add(New GeneratorColumn(xCol + 11, If(IstAusganfsrech, xKopfVertrag & "_T_RECHNUNGSART.NUMMER", "NULL"), "",
                                                  " LEFT JOIN T_RECHNUNGSART " & xKopfVertrag & "_T_RECHNUNGSART ON " & xKopfVertrag & "_T_RECHNUNGSART.ID = " _
                                                & xKopfVertrag & ".ID_T_RECHNUNGSART", cMitNull("810"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 11,
                .OrigColId2 = HABCOLID + 11})

            ' Has no join of its own and depends on the join made by xCol + 11.
            alHabVertrag.Add(New GeneratorColumn(xCol + 12, If(IstAusganfsrech, xKopfVertrag & "_T_RECHNUNGSART.LANG", "NULL"), "", "", cMitNull("763"), xCol + 11, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 12,
                .OrigColId2 = HABCOLID + 12})

            alHabVertrag.Add(New GeneratorColumn(xCol + 13, If(IstAusganfsrech, xKopfVertrag & "_T_HABART.KURZ", "NULL"), "", " LEFT JOIN T_HABART " & xKopfVertrag & "_T_HABART ON " & xKopfVertrag & "_T_HABART.ID = " _
             & xKopfVertrag & ".ID_T_HABART", cMitNull("1974"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 13,
                .OrigColId2 = HABCOLID + 13})

            alHabVertrag.Add(New GeneratorColumn(xCol + 14, If(IstAusganfsrech, xKopfVertrag & "_T_HABART.LANG", "NULL"), "", "", cMitNull("1970"), xCol + 13, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 14,
                .OrigColId2 = HABCOLID + 14})

            ' Owns the T_ERFUELLUNGSORT_TYP join that the LANG column at xCol + 16 relies on.
            alHabVertrag.Add(New GeneratorColumn(xCol + 15, If(IstAusganfsrech, xKopfVertrag & "_T_ERFUELLUNGSORT_TYP.KURZ", "NULL"), "", " LEFT JOIN T_ERFUELLUNGSORT_TYP " & xKopfVertrag & "_T_ERFUELLUNGSORT_TYP " _
                & "ON " & xKopfVertrag & "_T_ERFUELLUNGSORT_TYP.ID = " _
               & xKopfVertrag & ".ID_T_ERFUELLUNGSORT_TYP", cMitNull("2155"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 15,
                .OrigColId2 = HABCOLID + 15})

            ' The caption joins two texts with a space, text 2155 followed by text 1071. The same
            ' scheme is used for the LANG and BESCHREIBUNG columns of the free lookup tables.
            alHabVertrag.Add(New GeneratorColumn(xCol + 16, If(IstAusganfsrech, xKopfVertrag & "_T_ERFUELLUNGSORT_TYP.LANG", "NULL"), "", "", cMitNull("2155") & " " & cMitNull("1071"), xCol + 15, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 16,
                .OrigColId2 = HABCOLID + 16})

            alHabVertrag.Add(New GeneratorColumn(xCol + 17, If(IstAusganfsrech, xKopfVertrag & "_T_LIEFERART.KURZ", "NULL"), "", " LEFT JOIN T_LIEFERART " & xKopfVertrag & "_T_LIEFERART ON " & xKopfVertrag & "_T_LIEFERART.ID = " _
             & xKopfVertrag & ".ID_T_LIEFERART", cMitNull("1975"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 17,
                .OrigColId2 = HABCOLID + 17})

            alHabVertrag.Add(New GeneratorColumn(xCol + 18, If(IstAusganfsrech, xKopfVertrag & "_T_LIEFERART.LANG", "NULL"), "", "", cMitNull("1971"), xCol + 17, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 18,
                .OrigColId2 = HABCOLID + 18})

            alHabVertrag.Add(New GeneratorColumn(xCol + 19, If(IstAusganfsrech, xKopfVertrag & ".DATUM_LIEFER_VON", "NULL"), "dd.MM.yyyy", "", cMitNull("767"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 19,
                .OrigColId2 = HABCOLID + 19})

            alHabVertrag.Add(New GeneratorColumn(xCol + 20, If(IstAusganfsrech, xKopfVertrag & ".DATUM_LIEFER_BIS", "NULL"), "dd.MM.yyyy", "", cMitNull("768"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 20,
                .OrigColId2 = HABCOLID + 20})

            ' The customer address and the two contact person addresses all join ADR, each under
            ' its own alias and through its own foreign key.
            alHabVertrag.Add(New GeneratorColumn(xCol + 21, If(IstAusganfsrech, xKopfVertrag & "_ADR_KU.KURZBEZEICHNUNG", "NULL"), "", " LEFT JOIN ADR " & xKopfVertrag & "_ADR_KU ON " & xKopfVertrag & "_ADR_KU.ID = " _
             & xKopfVertrag & ".ID_ADR_KU", cMitNull("796"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 21,
                .OrigColId2 = HABCOLID + 21})

            ' Joins through ID_ADR_ANSPP_KU, while the alias is spelled with ANSP_KU; both
            ' spellings stand as used.
            alHabVertrag.Add(New GeneratorColumn(xCol + 22, If(IstAusganfsrech, xKopfVertrag & "_ADR_ANSP_KU.KURZBEZEICHNUNG", "NULL"), "", " LEFT JOIN ADR " & xKopfVertrag & "_ADR_ANSP_KU ON " & xKopfVertrag & "_ADR_ANSP_KU.ID = " _
             & xKopfVertrag & ".ID_ADR_ANSPP_KU", cMitNull("1972"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 22,
                .OrigColId2 = HABCOLID + 22})

            alHabVertrag.Add(New GeneratorColumn(xCol + 23, If(IstAusganfsrech, xKopfVertrag & "_ADR_ANSP_WB.KURZBEZEICHNUNG", "NULL"), "", " LEFT JOIN ADR " & xKopfVertrag & "_ADR_ANSP_WB ON " & xKopfVertrag & "_ADR_ANSP_WB.ID = " _
             & xKopfVertrag & ".ID_ADR_ANSPP_WB", cMitNull("1973"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 23,
                .OrigColId2 = HABCOLID + 23})

            ' Creation date and user, then change date and user, of the contract header.
            alHabVertrag.Add(New GeneratorColumn(xCol + 24, If(IstAusganfsrech, xKopfVertrag & ".DATUM", "NULL"), "dd.MM.yyyy", "", cMitNull("62"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 24,
                .OrigColId2 = HABCOLID + 24})

            alHabVertrag.Add(New GeneratorColumn(xCol + 25, If(IstAusganfsrech, xKopfVertrag & "_USERS.KURZ", "NULL"), "", " LEFT JOIN USERS " & xKopfVertrag & "_USERS ON " & xKopfVertrag & "_USERS.ID = " _
             & xKopfVertrag & ".ID_USERS", cMitNull("60"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 25,
                .OrigColId2 = HABCOLID + 25})

            alHabVertrag.Add(New GeneratorColumn(xCol + 26, If(IstAusganfsrech, xKopfVertrag & ".DATUM_ANDERUNG", "NULL"), "dd.MM.yyyy", "", cMitNull("63"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 26,
                .OrigColId2 = HABCOLID + 26})

            alHabVertrag.Add(New GeneratorColumn(xCol + 27, If(IstAusganfsrech, xKopfVertrag & "_USERS_AND.KURZ", "NULL"), "", " LEFT JOIN USERS " & xKopfVertrag & "_USERS_AND ON " & xKopfVertrag & "_USERS_AND.ID = " _
             & xKopfVertrag & ".ID_USERS_ANDERUNG", cMitNull("61"), xCol, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 27,
                .OrigColId2 = HABCOLID + 27})


            ' Carries only the join to VERTRAG_KOPF_FREE, with an empty expression whatever
            ' IstAusganfsrech is. It hangs under xCol because its ON clause needs the contract
            ' header alias. Columns xCol + 29 to xCol + 46 name it as their parent.
            alHabVertrag.Add(New GeneratorColumn(xCol + 28, "", "", $" LEFT JOIN VERTRAG_KOPF_FREE {xKopfFreeVertrag} ON {xKopfFreeVertrag}.ID_VERTRAG_KOPF={xKopfVertrag}.ID",
                                                 "", xCol, "", g) With {
                    .OriginalColumnId = 13000 + i * 300 + 1 + 28,
                    .OrigColId2 = HABCOLID + 28})

            ' The free text, date and number fields come from the VERTRAG_KOPF_FREE row joined at
            ' xCol + 28.
            alHabVertrag.Add(New GeneratorColumn(xCol + 29, If(IstAusganfsrech, xKopfFreeVertrag & ".FREITEXT1", "NULL"), "", "", cMitNull("772"), xCol + 28, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 29,
                .OrigColId2 = HABCOLID + 29})

            alHabVertrag.Add(New GeneratorColumn(xCol + 30, If(IstAusganfsrech, xKopfFreeVertrag & ".FREITEXT2", "NULL"), "", "", cMitNull("773"), xCol + 28, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 30,
                .OrigColId2 = HABCOLID + 30})

            alHabVertrag.Add(New GeneratorColumn(xCol + 31, If(IstAusganfsrech, xKopfFreeVertrag & ".FREITEXT3", "NULL"), "", "", cMitNull("774"), xCol + 28, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 31,
                .OrigColId2 = HABCOLID + 31})

            alHabVertrag.Add(New GeneratorColumn(xCol + 32, If(IstAusganfsrech, xKopfFreeVertrag & ".FREIDATUM1", "NULL"), "dd.MM.yyyy", "", cMitNull("769"), xCol + 28, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 32,
                .OrigColId2 = HABCOLID + 32})

            alHabVertrag.Add(New GeneratorColumn(xCol + 33, If(IstAusganfsrech, xKopfFreeVertrag & ".FREIDATUM2", "NULL"), "dd.MM.yyyy", "", cMitNull("770"), xCol + 28, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 33,
                .OrigColId2 = HABCOLID + 33})

            alHabVertrag.Add(New GeneratorColumn(xCol + 34, If(IstAusganfsrech, xKopfFreeVertrag & ".FREIDATUM3", "NULL"), "dd.MM.yyyy", "", cMitNull("771"), xCol + 28, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 34,
                .OrigColId2 = HABCOLID + 34})

            ' Numeric free fields use the format 0.00.
            alHabVertrag.Add(New GeneratorColumn(xCol + 35, If(IstAusganfsrech, xKopfFreeVertrag & ".FREINUM1", "NULL"), "0.00", "", cMitNull("775"), xCol + 28, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 35,
                .OrigColId2 = HABCOLID + 35})

            alHabVertrag.Add(New GeneratorColumn(xCol + 36, If(IstAusganfsrech, xKopfFreeVertrag & ".FREINUM2", "NULL"), "0.00", "", cMitNull("776"), xCol + 28, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 36,
                .OrigColId2 = HABCOLID + 36})

            alHabVertrag.Add(New GeneratorColumn(xCol + 37, If(IstAusganfsrech, xKopfFreeVertrag & ".FREINUM3", "NULL"), "0.00", "", cMitNull("777"), xCol + 28, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 37,
                .OrigColId2 = HABCOLID + 37})

            ' T_RELTABLE is joined three times, once per foreign key ID_T_RELTABLE1 to
            ' ID_T_RELTABLE3, under aliases ending in 1 to 3. Each KURZ column owns one join, and
            ' the LANG and BESCHREIBUNG columns after it use that column as their parent: xCol +
            ' 38, xCol + 41 and xCol + 44.
            alHabVertrag.Add(New GeneratorColumn(xCol + 38, If(IstAusganfsrech, xKopfFreeVertrag & "_T_RELTABLE1.KURZ", "NULL"), "", " LEFT JOIN T_RELTABLE " & xKopfFreeVertrag & "_T_RELTABLE1 ON " & xKopfFreeVertrag & "_T_RELTABLE1.ID = " & xKopfFreeVertrag & ".ID_T_RELTABLE1", cMitNull("778"), xCol + 28, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 38,
                .OrigColId2 = HABCOLID + 38})

            ' The caption combines the table caption with text 1071; the BESCHREIBUNG column below
            ' uses text 2768 instead.
            alHabVertrag.Add(New GeneratorColumn(xCol + 39, If(IstAusganfsrech, xKopfFreeVertrag & "_T_RELTABLE1.LANG", "NULL"), "", "", cMitNull("778") & " " & cMitNull("1071"), xCol + 38, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 39,
                .OrigColId2 = HABCOLID + 39})

            alHabVertrag.Add(New GeneratorColumn(xCol + 40, If(IstAusganfsrech, xKopfFreeVertrag & "_T_RELTABLE1.BESCHREIBUNG", "NULL"), "", "", cMitNull("778") & " " & cMitNull("2768"), xCol + 38, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 40,
                .OrigColId2 = HABCOLID + 40})

            alHabVertrag.Add(New GeneratorColumn(xCol + 41, If(IstAusganfsrech, xKopfFreeVertrag & "_T_RELTABLE2.KURZ", "NULL"), "", " LEFT JOIN T_RELTABLE " & xKopfFreeVertrag & "_T_RELTABLE2 ON " & xKopfFreeVertrag & "_T_RELTABLE2.ID = " & xKopfFreeVertrag & ".ID_T_RELTABLE2", cMitNull("779"), xCol + 28, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 41,
                .OrigColId2 = HABCOLID + 41})

            alHabVertrag.Add(New GeneratorColumn(xCol + 42, If(IstAusganfsrech, xKopfFreeVertrag & "_T_RELTABLE2.LANG", "NULL"), "", "", cMitNull("779") & " " & cMitNull("1071"), xCol + 41, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 42,
                .OrigColId2 = HABCOLID + 42})

            alHabVertrag.Add(New GeneratorColumn(xCol + 43, If(IstAusganfsrech, xKopfFreeVertrag & "_T_RELTABLE2.BESCHREIBUNG", "NULL"), "", "", cMitNull("779") & " " & cMitNull("2768"), xCol + 41, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 43,
                .OrigColId2 = HABCOLID + 43})

            alHabVertrag.Add(New GeneratorColumn(xCol + 44, If(IstAusganfsrech, xKopfFreeVertrag & "_T_RELTABLE3.KURZ", "NULL"), "", " LEFT JOIN T_RELTABLE " & xKopfFreeVertrag & "_T_RELTABLE3 ON " & xKopfFreeVertrag & "_T_RELTABLE3.ID = " & xKopfFreeVertrag & ".ID_T_RELTABLE3", cMitNull("780"), xCol + 28, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 44,
                .OrigColId2 = HABCOLID + 44})
            ' Parent is xCol + 44, the column that joins the third T_RELTABLE alias.
            alHabVertrag.Add(New GeneratorColumn(xCol + 45, If(IstAusganfsrech, xKopfFreeVertrag & "_T_RELTABLE3.LANG", "NULL"), "", "", cMitNull("780") & " " & cMitNull("1071"), xCol + 44, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 45,
                .OrigColId2 = HABCOLID + 45})
            alHabVertrag.Add(New GeneratorColumn(xCol + 46, If(IstAusganfsrech, xKopfFreeVertrag & "_T_RELTABLE3.BESCHREIBUNG", "NULL"), "", "", cMitNull("780") & " " & cMitNull("2768"), xCol + 44, "", g) With {
                .OriginalColumnId = 13000 + i * 300 + 1 + 46,
                .OrigColId2 = HABCOLID + 46})

            ' Columns xCol + 47 to xCol + 52 set neither OriginalColumnId nor OrigColId2, so they
            ' keep whatever GeneratorColumn gives them by default. Their captions join text 2152
            ' and a second text with " - ".
            alHabVertrag.Add(New GeneratorColumn(xCol + 47, If(IstAusganfsrech, xKopfVertrag & "_T_BUNDESLAND.KURZ", "NULL"), "", " LEFT JOIN T_BUNDESLAND " & xKopfVertrag & "_T_BUNDESLAND ON " _
                & xKopfVertrag & "_T_BUNDESLAND.ID = " & xKopfVertrag & ".ID_T_BUNDESLAND_ES",
                cMitNull("2152") & " - " & cMitNull("2159"), xCol, "", g))

            ' Postcode and town are read directly from the contract header, so they need no join.
            alHabVertrag.Add(New GeneratorColumn(xCol + 48, If(IstAusganfsrech, xKopfVertrag & ".PLZ_ES", "NULL"), "", "",
                   cMitNull("2152") & " - " & cMitNull("2160"), xCol, "", g))

            alHabVertrag.Add(New GeneratorColumn(xCol + 49, If(IstAusganfsrech, xKopfVertrag & ".ORT_ES", "NULL"), "", "",
                   cMitNull("2152") & " - " & cMitNull("2161"), xCol, "", g))

            alHabVertrag.Add(New GeneratorColumn(xCol + 50, If(IstAusganfsrech, xKopfVertrag & "_ADR_LAGERPLATZ.LAGERNAME", "NULL"), "", " LEFT JOIN ADR_LAGERPLATZ " & xKopfVertrag & "_ADR_LAGERPLATZ ON " _
              & xKopfVertrag & "_ADR_LAGERPLATZ.ID = " & xKopfVertrag & ".ID_ADR_LAGERPLATZ_ES",
             cMitNull("2152") & " - " & cMitNull("2157"), xCol, "", g))

            alHabVertrag.Add(New GeneratorColumn(xCol + 51, If(IstAusganfsrech, xKopfVertrag & "_T_NATIONEN.KURZ_NATIO", "NULL"), "", " LEFT JOIN T_NATIONEN " & xKopfVertrag & "_T_NATIONEN ON " _
                & xKopfVertrag & "_T_NATIONEN.ID = " & xKopfVertrag & ".ID_T_NATIONEN_ES",
                cMitNull("2152") & " - " & cMitNull("2158"), xCol, "", g))

            ' Last column of the block, at offset 52, which sets the alAdrKat_FieldCount bound
            ' given at xCol. The organisation is resolved through ACL using ID_ACL_ORG.
            alHabVertrag.Add(New GeneratorColumn(xCol + 52, If(IstAusganfsrech, xKopfVertrag & "_ACL_ORG.LANG", "NULL"), "", " LEFT JOIN ACL " & xKopfVertrag & "_ACL_ORG ON " _
                & xKopfVertrag & "_ACL_ORG.ID = " & xKopfVertrag & ".ID_ACL_ORG",
             cMitNull("91"), xCol, "", g))

        Next
        ' Drops the reference to the category table once every block has been added.
        DtsTmp = Nothing
    End Sub


#End Region

End Class
End Namespace
