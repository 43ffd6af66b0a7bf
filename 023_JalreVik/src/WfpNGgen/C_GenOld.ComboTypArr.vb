' Fills a two-dimensional string array, passed by reference, with the column set for a list or
' combo view, chosen by a node tag. Most tags hand the same array and tag to GenComboTypArr. A few
' tags build their columns here: they fetch captions from LoadGeneratorColString as a dictionary
' keyed by numeric id and pass each one with a 1-based slot number to Addlv. Tags starting with
' RECHFA go to C_Gen_Rech, other tags starting with FREIOBJEKTE read field names from the
' database, and unknown tags get placeholder columns.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports LanviVo
Imports WfpLocCore.C_Data
Imports DorlaVex.C_Data
Imports LanreTo.C_SQL
Imports LanviVo.C_FilterSort
Imports LanviVo.C_Logging
Imports LanreTo.C_DB_Check

Namespace WfpNGgen
Partial Public Class C_GenOld
#Region "Filter"
    ''' <summary>
    ''' The caller's array is filled in place. pLanguage is forwarded only in the HAB/HDS group and
    ''' the RECHFA/VIZ branch; every other path ignores it.
    ''' </summary>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), ByVal pNodeTag As String, Optional pLanguage As String = "")
        Select Case pNodeTag
            Case "REPORT_CUSTOM"
                ' Each key used below must be in the id list passed here, because a Dictionary
                ' lookup on a missing key throws. Slot 2 is left unfilled, and slot 4 takes 2666
                ' ahead of 2664 and 2665, so slot order does not follow id order.
                Dim arr_Col As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "1805,2664,2665,2666")
                Addlv(pArrComboByRef, 1, New StringsColumn("ID"))
                Addlv(pArrComboByRef, 3, arr_Col("1805"))
                Addlv(pArrComboByRef, 4, arr_Col("2666"))
                Addlv(pArrComboByRef, 5, arr_Col("2664"))
                Addlv(pArrComboByRef, 6, arr_Col("2665"))
            Case "SOLLSTUNDEN"
                ' The Case groups from here down to PERSRECHTE all make the same call. They are
                ' kept apart only by tag, so one group can get its own handling without touching
                ' the others.
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "LOSVORGABE"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "LEIST_FOERDER"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "BER_MEL", "BER_MEL_VORLAGE", "TA_BM"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "ANLIEFERBESTAETIGUNG", "ANLIEFERBESTAETIGUNG_VORLAGE", "TA_DC"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "TRANS_AUF", "TRANS_AUF_VORLAGE"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "ANNAHMESCHEIN", "ANNAHMESCHEIN_VORLAGE"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "CIM"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "LIEFERSCHEIN", "LIEFERSCHEIN_VORLAGE", "LFS_RECH_WAREN"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "BM"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "OBRINO_HOLZEINSCHLAG", "OBRINO_PFLEGE", "OBRINO_PFLANZUNG", "OBRINO_KAEFER", "OBRINO_SONSTIGES"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "FBW_BETRIEB"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "EUDR"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "VERSAND_MAIL_NO", "VERSAND_MAIL_YES",
                 "VERSAND_DRUCK_NO", "VERSAND_DRUCK_YES", "VERSAND_INTERN_NO", "VERSAND_INTERN_YES"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "KIZ"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "AUFTRAGE"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "BELEGE", "BIZ"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "WARENKATALOG"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "ZEITERFASSUNG", "ZIZ"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "MASCHINENBUCH"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "WALDPFLEGEVERTRAGE", "WPV_PLAN_AUSWERTUNG", "WPV_LNW_AUSWERTUNG"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "STEH", "SIZ", "ANDERUNG_STEH", "ANDERUNG2_STEH"
                GenComboTypArr(pArrComboByRef, pNodeTag)
                #Region "Users"
            Case "PERSRECHTE"
                GenComboTypArr(pArrComboByRef, pNodeTag)
            Case "STEHIMPAPR", "IMPELDAT", "IMPORTFHP", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTCIM", "IMPORTVERTRAG"
                ' Every import tag shares the same four captions, placed in slots 2 to 5 after the
                ' ID column.
                Dim arr_Col As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "1378,1379,1380,1381")
                Addlv(pArrComboByRef, 1, New StringsColumn("ID"))
                Addlv(pArrComboByRef, 2, arr_Col("1378"))
                Addlv(pArrComboByRef, 3, arr_Col("1379"))
                Addlv(pArrComboByRef, 4, arr_Col("1380"))
                Addlv(pArrComboByRef, 5, arr_Col("1381"))
            Case "TABELLE", "TABELLE_FOERDER", "TABELLE_FBW", "TABELLE_OBRINO", "TABELLE_KLR", "TABELLE_ELD", "STEH_TABELLE", "SP_TABELLE"
                ' All table-style tags get an ID column plus two captioned columns.
                Dim arr_Col As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "428,222")
                Addlv(pArrComboByRef, 1, New StringsColumn("ID"))
                Addlv(pArrComboByRef, 2, arr_Col("428"))
                Addlv(pArrComboByRef, 3, arr_Col("222"))
            ' An exact "FREIOBJEKTE" tag lands in this empty case and adds no columns. The
            ' database lookup in Case Else therefore runs only for longer tags that begin with
            ' this prefix.
            Case "FREIOBJEKTE"
            Case "OBJEKTTYPEN"
                ' The lookups below use ids without spaces, so they rely on the loader turning "
                ' 60, 61, …" into keys such as "60". The first dictionary is loaded with 1 instead
                ' of 2 and gives only the two values passed as Addlv's third argument.
                Dim arr_ColBM As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "2368, 2370")
                Dim arr_Col As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, " 60, 61, 62, 63, 90, 262, 965, 966, 967, 968, 969, 970, 971, 972, 973, 974, 982, 983, 984,2749")
                Dim nColS1 As StringsColumn = arr_ColBM("2368")
                Dim nColS2 As StringsColumn = arr_ColBM("2370")
                ' Slots 1 to 9 and slot 20 are paired with nColS1, and slots 10 to 19 with nColS2.
                ' Every call passes False.
                Addlv(pArrComboByRef, 1, New StringsColumn("ID"), nColS1, False)
                Addlv(pArrComboByRef, 2, arr_Col("965"), nColS1, False)
                Addlv(pArrComboByRef, 3, arr_Col("966"), nColS1, False)
                Addlv(pArrComboByRef, 4, arr_Col("90"), nColS1, False)
                Addlv(pArrComboByRef, 5, arr_Col("60"), nColS1, False)
                Addlv(pArrComboByRef, 6, arr_Col("61"), nColS1, False)
                Addlv(pArrComboByRef, 7, arr_Col("62"), nColS1, False)
                Addlv(pArrComboByRef, 8, arr_Col("63"), nColS1, False)
                Addlv(pArrComboByRef, 9, arr_Col("967"), nColS1, False)
                Addlv(pArrComboByRef, 10, arr_Col("968"), nColS2, False)
                Addlv(pArrComboByRef, 11, arr_Col("969"), nColS2, False)
                Addlv(pArrComboByRef, 12, arr_Col("970"), nColS2, False)
                Addlv(pArrComboByRef, 13, arr_Col("971"), nColS2, False)
                Addlv(pArrComboByRef, 14, arr_Col("972"), nColS2, False)
                Addlv(pArrComboByRef, 15, arr_Col("973"), nColS2, False)
                Addlv(pArrComboByRef, 16, arr_Col("974"), nColS2, False)
                Addlv(pArrComboByRef, 17, arr_Col("982"), nColS2, False)
                Addlv(pArrComboByRef, 18, arr_Col("983"), nColS2, False)
                Addlv(pArrComboByRef, 19, arr_Col("984"), nColS2, False)
                Addlv(pArrComboByRef, 20, arr_Col("2749"), nColS1, False)
                #End Region
            Case Else
                ' The branches are tested in order and the first match wins, so any tag starting
                ' with "ADR" goes here. Left returns the whole string when it is shorter than the
                ' count, so short tags fall through without error.
                If Left(pNodeTag, 3) = "ADR" Or pNodeTag = "AIZ" Or pNodeTag = "MITARBEIT_MONATRAP" Then
                    GenComboTypArr(pArrComboByRef, pNodeTag)
                ElseIf Left(pNodeTag, 9) = "ANGEBOTFA" Then
                    GenComboTypArr(pArrComboByRef, pNodeTag)
                ElseIf Left(pNodeTag, 10) = "HAB_KOMBI_" Or pNodeTag = "HAB" Or pNodeTag = "HIZ" Or pNodeTag = "ABSCHLAG" Or
                    pNodeTag = "LAGER_HDS" Or pNodeTag = "RECH_HDS" Or pNodeTag = "AUFTRAG_HDS" Or pNodeTag = "BM_HDS" Or pNodeTag = "ANDERUNG_HDS" Or
                    pNodeTag = "ANGEBOT_HDS" Or pNodeTag = "ABRECHNUNG" Or pNodeTag = "RECH_HW" Then
                    ' Unlike the other GenComboTypArr calls, this one passes the language on.
                    GenComboTypArr(pArrComboByRef, pNodeTag, pLanguage)
                ElseIf Left(pNodeTag, 6) = "RECHFA" Or pNodeTag = "VIZ" Then
                    C_Gen_Rech.ComboTypArr(pArrComboByRef, pNodeTag, pLanguage)
                ElseIf Left(pNodeTag, 12) = "HOLZVERTRAGE" Or pNodeTag = "VERTRAGFADOC" Or pNodeTag = "KVIZ" Or pNodeTag = "TA_VERTRAG" Or pNodeTag = "VERTRAG_AUSWAHL" Then
                    GenComboTypArr(pArrComboByRef, pNodeTag)
                ElseIf Left(pNodeTag, 11) = "FREIOBJEKTE" Then
                    ' Mid(pNodeTag, 13) skips "FREIOBJEKTE" plus one separator character, so
                    ' "FREIOBJEKTE_GEO_X" gives the table name "GEO_X". Replace doubles any single
                    ' quotes so the name stays inside the SQL string literal. System fields are
                    ' left out. Fields with no LDNR are sorted as 10000, which puts them after the
                    ' numbered fields, and ties are broken by ID.
                    Dim Tbl As DataTable = DorlaVex.C_Data.Table("SELECT GEO_TYP_OBJECT_FIELD.FIELD_NAME_LOGIC FROM GEO_TYP_OBJECT_TABLE INNER JOIN GEO_TYP_OBJECT_FIELD ON GEO_TYP_OBJECT_FIELD.ID_GEO_TYP_OBJECT_TABLE = GEO_TYP_OBJECT_TABLE.ID WHERE GEO_TYP_OBJECT_TABLE.TABLE_NAME_PHYSICAL = '" & Replace(Mid(pNodeTag, 13), "'", "''") & "' AND GEO_TYP_OBJECT_FIELD.IST_SYSTEM = 0 ORDER BY ISNULL(GEO_TYP_OBJECT_FIELD.LDNR,10000),GEO_TYP_OBJECT_FIELD.ID")
                    ' Slots are numbered i + 1, so the first row fills slot 1. A table with no
                    ' rows adds nothing to the array.
                    For i = 0 To Tbl.Rows.Count - 1 - 0
                        Addlv(pArrComboByRef, CType(i + 1, String), New StringsColumn(Tbl.Rows(i)("FIELD_NAME_LOGIC").ToString))
                    Next
                    ' Only the local reference is cleared; the columns have already been handed to
                    ' Addlv.
                    Tbl = Nothing
                ElseIf Left(pNodeTag, 12) = "LAGER_GRUPPE" Then
                    GenComboTypArr(pArrComboByRef, pNodeTag)
                ElseIf Left(pNodeTag, 16) = "HOLZLAGER_GRUPPE" Then
                    GenComboTypArr(pArrComboByRef, pNodeTag)
                Else
                    ' The loop runs for nCnt 0 through 305, which gives 306 placeholder columns in
                    ' slots 1 to 306. Their captions run from "Number of row is0" to "Number of
                    ' row is305", with no space before the number.
                    Dim nCnt As Integer = 0
                    Do While nCnt <= 305
                        Addlv(pArrComboByRef, CType(nCnt + 1, String), New StringsColumn("Number of row is" & nCnt.ToString))
                        nCnt = nCnt + 1
                    Loop
                End If
        End Select
    End Sub

#End Region
End Class

End Namespace
