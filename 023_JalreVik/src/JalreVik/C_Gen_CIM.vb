' Supplies the CIM report generator with its selectable fields: a list of field IDs with captions,
' the SQL column expression and display format for each ID, and the join text each ID needs on top
' of the CIM_KOPF base table. ComboTypArr registers the IDs, GetColumn turns an ID into a
' table-qualified column, and GetFrom appends the matching join after first pulling in any join
' whose alias that join refers to. The three Select blocks must therefore agree on IDs and table
' aliases. A shared option, read once when the type initialises, sends every entry point to the
' Demo_ helpers first; GetColumn and GetFrom fall back to their own mapping when those return an
' empty string. Captions for the three border-station categories are read from the database once
' and kept in shared fields.
Imports CalbeTra
Imports LanviVo
Imports LanreTo
Imports JaldeRio
Imports DorlaVex
Imports MidetorLocCore

Namespace JalreVik
    ''' <summary>
    ''' Declares only Shared members and no instance fields; the inherited C_GenOld.GetFrom overload
    ''' is what the join chains in GetFrom call to resolve prerequisite joins.
    ''' </summary>
    Public Class C_Gen_CIM
        Inherits C_GenOld
        ''' <summary>
        ''' Cache for the category captions, where an empty string means "not loaded yet"; a
        ''' category whose stored KURZ is itself empty is therefore queried again on every read.
        ''' </summary>
        Private Shared _bahnKatInland As String = ""
        Private Shared _bahnKatAusland As String = ""
        Private Shared _bahnKatBinnen As String = ""
        ''' <summary>
        ''' Loads the caption on first read through getNameGrenzbahnhofKat. These properties are
        ''' Private and only ComboTypArr reads them, so its first legacy call runs up to three
        ''' database queries.
        ''' </summary>
        Private Shared ReadOnly Property BahnKatInland As String
            Get
                ' Example: if no category row has IST_INLAND = 1, the caption becomes the fallback
                ' W0, which is non-empty and so stays cached.
                If _bahnKatInland = "" Then _bahnKatInland = getNameGrenzbahnhofKat("IST_INLAND", "W0")
                Return _bahnKatInland
            End Get
        End Property

        Private Shared ReadOnly Property BahnKatAusland As String
            Get
                If _bahnKatAusland = "" Then _bahnKatAusland = getNameGrenzbahnhofKat("IST_AUSLAND", "W1")
                Return _bahnKatAusland
            End Get
        End Property

        Private Shared ReadOnly Property BahnKatBinnen As String
            Get
                If _bahnKatBinnen = "" Then _bahnKatBinnen = getNameGrenzbahnhofKat("IST_BINNEN", "W2")
                Return _bahnKatBinnen
            End Get
        End Property
        ''' <summary>
        ''' Evaluated once by the field initialiser when the type loads, so changing the
        ''' DEMO_GENERATOR option later has no effect for the lifetime of the loaded type.
        ''' </summary>
        Private Shared useNewGenerator As Boolean = (C_Optionen.GetNumber("DEMO_GENERATOR") = 1)

        ''' <summary>
        ''' Field initialisers run before this block, so useNewGenerator is already set here; the
        ''' CIM module is requested from GenModuleRegistry only when the option is on.
        ''' </summary>
        Shared Sub New()
            If useNewGenerator Then GenModuleRegistry.GetModule("CIM", Nothing)
        End Sub

        ''' <summary>
        ''' Fills pArrComboByRef with the selectable fields. Each Addlv call pairs a field ID with
        ''' its caption, either one column or a two-part array. The IDs are the same numbers that
        ''' GetColumn and GetFrom switch on, so an ID added here but missing in GetColumn yields an
        ''' empty column expression.
        ''' </summary>
        Public Shared Sub ComboTypArr(ByRef pArrComboByRef(,) As String, ByVal pNodeTag As String)
            ' With the demo generator on, Demo_ComboTypArr fills the array alone, and none of the
            ' entries below are added.
            If useNewGenerator Then
                Demo_ComboTypArr(pArrComboByRef, pNodeTag, "CIM")
                Exit Sub
            End If
            ' Loads the five StringsColumn values that are passed as Addlv's fourth argument, one
            ' for each block of entries below; lookups use the numeric key as a string.
            Dim strColList2 As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "3632,3633,3634,3635,2216,3713", "")
            Dim AIAL As StringsColumn = strColList2("3632")
            Dim AIPO As StringsColumn = strColList2("3633")
            Dim AIST As StringsColumn = strColList2("3634")
            Dim AIZO As StringsColumn = strColList2("3635")
            Dim LVTR As StringsColumn = strColList2("3713")
            ' Loads the caption columns for every entry. Each key read below must appear in this
            ' list, because indexing a Dictionary with an absent key throws KeyNotFoundException.
            Dim strColList As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "90,91,947,62,60,63,61,721,1070,1071,2768,602,2209,3592,2191,2216,434,3604,3605,3606,3607,3608,3609,3610,3611,3612,3613,3614,3615,3616,3617,3618,3619,3620,3621,3622,3623,3624,3625,3626,3627,3628,3629,3630,3631,3646,3647,3648,2194,432,3714,3715,3716,3717,3824,4425,4779,4780,4781,4782,3593,3585,3020,2244,4816,4817,5122,5123,2631,2630,2669,2246,5124", "")

            'Kopfdaten
            Addlv(pArrComboByRef, 1, New StringsColumn("ID"), AIAL, False) 'NVD nicht B
            Addlv(pArrComboByRef, 2, strColList("3605"), AIAL, False)
            Addlv(pArrComboByRef, 3, strColList("90"), AIAL, False)
            Addlv(pArrComboByRef, 4, strColList("947"), AIAL, False)
            Addlv(pArrComboByRef, 5, strColList("62"), AIAL, False)
            Addlv(pArrComboByRef, 6, strColList("60"), AIAL, False)
            Addlv(pArrComboByRef, 7, strColList("63"), AIAL, False)
            Addlv(pArrComboByRef, 8, strColList("61"), AIAL, False)
            Addlv(pArrComboByRef, 9, strColList("91"), AIAL, False)
            Addlv(pArrComboByRef, 10, strColList("3608"), AIAL, False)
            Addlv(pArrComboByRef, 11, strColList("3606"), AIAL, False)

            Addlv(pArrComboByRef, 12, strColList("2209"), AIAL, False)
            ' An array argument builds a two-part caption, here 2209 followed by 1071. This gives
            ' entry 13 a caption distinct from entry 12, which uses 2209 alone.
            Addlv(pArrComboByRef, 13, {strColList("2209"), strColList("1071")}, AIAL, False)
            Addlv(pArrComboByRef, 14, strColList("3607"), AIAL, False)

            Addlv(pArrComboByRef, 15, strColList("2191"), AIAL, False)
            Addlv(pArrComboByRef, 16, strColList("2216"), AIAL, False)

            Addlv(pArrComboByRef, 17, strColList("3646"), AIAL, False)
            Addlv(pArrComboByRef, 18, strColList("3648"), AIAL, False)
            Addlv(pArrComboByRef, 19, strColList("3647"), AIAL, False)

            Addlv(pArrComboByRef, 20, strColList("2194"), AIAL, False)
            Addlv(pArrComboByRef, 21, strColList("432"), AIAL, False)
            Addlv(pArrComboByRef, 22, New StringsColumn() {strColList("3608"), strColList("4425")}, AIAL, False)
            Addlv(pArrComboByRef, 23, strColList("3020"), AIAL, False)
            Addlv(pArrComboByRef, 24, strColList("2244"), AIAL, False)
            Addlv(pArrComboByRef, 25, strColList("4816"), AIAL, False)
            Addlv(pArrComboByRef, 26, strColList("4817"), AIAL, False)

            Addlv(pArrComboByRef, 27, strColList("434"), AIAL, False)



            Addlv(pArrComboByRef, 28, strColList("2631"), AIAL, False)
            Addlv(pArrComboByRef, 29, strColList("2630"), AIAL, False)
            Addlv(pArrComboByRef, 30, strColList("2669"), AIAL, False)
            Addlv(pArrComboByRef, 31, strColList("2246"), AIAL, False)
            ' Numbering jumps from 31 to 36. GetFrom uses 35 only as the join for the latest
            ' status row that 36 to 38 depend on, so 35 has no entry of its own.
            Addlv(pArrComboByRef, 36, strColList("5122"), AIAL, False)
            Addlv(pArrComboByRef, 37, strColList("5123"), AIAL, False)
            Addlv(pArrComboByRef, 38, strColList("5124"), AIAL, False)

            'Frei
            Addlv(pArrComboByRef, 40, strColList("3622"), AIPO, False)
            Addlv(pArrComboByRef, 41, strColList("3623"), AIPO, False)
            Addlv(pArrComboByRef, 42, strColList("3624"), AIPO, False)
            Addlv(pArrComboByRef, 43, strColList("3625"), AIPO, False)
            Addlv(pArrComboByRef, 44, strColList("3626"), AIPO, False)
            Addlv(pArrComboByRef, 45, strColList("3612"), AIPO, False)
            Addlv(pArrComboByRef, 46, strColList("3613"), AIPO, False)
            Addlv(pArrComboByRef, 47, strColList("3614"), AIPO, False)
            Addlv(pArrComboByRef, 48, strColList("3615"), AIPO, False)
            Addlv(pArrComboByRef, 49, strColList("3616"), AIPO, False)
            Addlv(pArrComboByRef, 50, strColList("3617"), AIPO, False)
            Addlv(pArrComboByRef, 51, strColList("3618"), AIPO, False)
            Addlv(pArrComboByRef, 52, strColList("3619"), AIPO, False)
            Addlv(pArrComboByRef, 53, strColList("3620"), AIPO, False)
            Addlv(pArrComboByRef, 54, strColList("3621"), AIPO, False)

            ' Entries 56 to 70 come in triples, one triple per related table: captions 3627 to
            ' 3631 are combined with 1070, 1071 or 2768. These match the KURZ, LANG and
            ' BESCHREIBUNG columns that GetColumn returns for CIM_T_RELTABLE1 to CIM_T_RELTABLE5.
            Addlv(pArrComboByRef, 56, {strColList("3627"), strColList("1070")}, AIPO, False)
            Addlv(pArrComboByRef, 57, {strColList("3627"), strColList("1071")}, AIPO, False)
            Addlv(pArrComboByRef, 58, {strColList("3627"), strColList("2768")}, AIPO, False)
            Addlv(pArrComboByRef, 59, {strColList("3628"), strColList("1070")}, AIPO, False)
            Addlv(pArrComboByRef, 60, {strColList("3628"), strColList("1071")}, AIPO, False)
            Addlv(pArrComboByRef, 61, {strColList("3628"), strColList("2768")}, AIPO, False)
            Addlv(pArrComboByRef, 62, {strColList("3629"), strColList("1070")}, AIPO, False)
            Addlv(pArrComboByRef, 63, {strColList("3629"), strColList("1071")}, AIPO, False)
            Addlv(pArrComboByRef, 64, {strColList("3629"), strColList("2768")}, AIPO, False)
            Addlv(pArrComboByRef, 65, {strColList("3630"), strColList("1070")}, AIPO, False)
            Addlv(pArrComboByRef, 66, {strColList("3630"), strColList("1071")}, AIPO, False)
            Addlv(pArrComboByRef, 67, {strColList("3630"), strColList("2768")}, AIPO, False)
            Addlv(pArrComboByRef, 68, {strColList("3631"), strColList("1070")}, AIPO, False)
            Addlv(pArrComboByRef, 69, {strColList("3631"), strColList("1071")}, AIPO, False)
            Addlv(pArrComboByRef, 70, {strColList("3631"), strColList("2768")}, AIPO, False)


            'EVU Daten
            Addlv(pArrComboByRef, 81, strColList("602"), AIST, False)
            Addlv(pArrComboByRef, 82, strColList("3609"), AIST, False)
            Addlv(pArrComboByRef, 83, strColList("3610"), AIST, False)
            Addlv(pArrComboByRef, 84, strColList("3585"), AIST, False)
            Addlv(pArrComboByRef, 85, {strColList("4782"), strColList("1070")}, AIST, False)
            Addlv(pArrComboByRef, 86, strColList("4782"), AIST, False)

            ' EVU Detalis
            Addlv(pArrComboByRef, 91, {strColList("3592"), strColList("721")}, AIZO, False)
            Addlv(pArrComboByRef, 92, strColList("3592"), AIZO, False)
            Addlv(pArrComboByRef, 93, strColList("3611"), AIZO, False)
            Addlv(pArrComboByRef, 94, strColList("3593"), AIZO, False)

            ' Grenzbahnhof Kat
            Addlv(pArrComboByRef, 100, {New StringsColumn(BahnKatInland), strColList("4779")}, AIZO, False)
            Addlv(pArrComboByRef, 101, {New StringsColumn(BahnKatInland), strColList("4780")}, AIZO, False)
            Addlv(pArrComboByRef, 102, {New StringsColumn(BahnKatInland), strColList("4781")}, AIZO, False)
            Addlv(pArrComboByRef, 103, {New StringsColumn(BahnKatAusland), strColList("4779")}, AIZO, False)
            Addlv(pArrComboByRef, 104, {New StringsColumn(BahnKatAusland), strColList("4780")}, AIZO, False)
            Addlv(pArrComboByRef, 105, {New StringsColumn(BahnKatAusland), strColList("4781")}, AIZO, False)
            Addlv(pArrComboByRef, 106, {New StringsColumn(BahnKatBinnen), strColList("4779")}, AIZO, False)
            Addlv(pArrComboByRef, 107, {New StringsColumn(BahnKatBinnen), strColList("4780")}, AIZO, False)
            Addlv(pArrComboByRef, 108, {New StringsColumn(BahnKatBinnen), strColList("4781")}, AIZO, False)


            ' Frachtbrief
            Addlv(pArrComboByRef, 201, strColList("3714"), LVTR, False)
            Addlv(pArrComboByRef, 202, strColList("3715"), LVTR, False)
            Addlv(pArrComboByRef, 203, strColList("3716"), LVTR, False)
            Addlv(pArrComboByRef, 204, strColList("3717"), LVTR, False)
            ' Entries 206 and 207 both use label 3824, for the sending station's number and name;
            ' in GetFrom their join resolves through 205, 203, 200 and 35.
            Addlv(pArrComboByRef, 206, {strColList("3824"), strColList("721")}, LVTR, False)
            Addlv(pArrComboByRef, 207, strColList("3824"), LVTR, False)
        End Sub

        ''' <summary>
        ''' Returns the SQL column expression for a field ID and writes its display format into
        ''' pstrFormatByRef. Both by-ref outputs are cleared first, so in the mapping below
        ''' pstrAgregateByRef always comes back empty and pstrFormatByRef stays empty for text
        ''' columns.
        ''' </summary>
        Public Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean, ByVal pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
            C_Loc.LoadColString(0, "1294,1295", "")
            Dim strCol As String = ""
            pstrAgregateByRef = ""
            pstrFormatByRef = ""

            ' An empty demo result falls through to the Select below, so the demo helper may cover
            ' only some of the IDs.
            If useNewGenerator Then
                Dim demoVal = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
                If demoVal <> "" Then
                    Return demoVal
                End If

            End If

            ' Each ID maps to a column whose table alias must be the one GetFrom joins for the
            ' same ID; for example, 8 reads USERS_AND.KURZ, the alias of the second USERS join.
            ' Example: pId 5 returns CIM_KOPF.DATUM with format dd.MM.yyyy, while an unlisted ID
            ' such as 35 returns an empty string.
            Select Case pId
                Case 1
                    strCol = "CIM_KOPF.ID"
                    pstrFormatByRef = "0x"
                Case 2
                    strCol = "CIM_KOPF.NUMMER"
                Case 3
                    strCol = "ACL.KURZ"
                Case 4
                    strCol = "ACL.LANG"
                Case 5
                    strCol = "CIM_KOPF.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 6
                    strCol = "USERS.KURZ"
                Case 7
                    strCol = "CIM_KOPF.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 8
                    strCol = "USERS_AND.KURZ"
                Case 9
                    strCol = "ACL_ORG.KURZ"
                Case 10
                    strCol = "CIM_KOPF.DATUM_AUSSTELLUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 11
                    strCol = "CIM_KOPF.TRANSPORTMITTEL_NR"
                Case 12
                    strCol = "T_TRANSPORTMITTEL.KURZ"
                Case 13
                    strCol = "T_TRANSPORTMITTEL.LANG"
                Case 14
                    strCol = "CIM_KOPF.BEMERKUNG"
                Case 15
                    strCol = "BEREITSMELDUNG.NUMMER"
                Case 16
                    strCol = "ANNAHMESCHEIN.NUMMER"
                Case 17
                    strCol = "CIM_KOPF.GV_ID"
                Case 18
                    strCol = "CIM_KOPF.NHM_NR"
                Case 19
                    strCol = "CIM_KOPF.VERSAND_NR"
                Case 20
                    strCol = "VERTRAG_KOPF.NUMMER"
                Case 21
                    strCol = "XML_HDS.HAB_NAME"
                Case 22
                    ' Computed in SQL rather than read from a column: datepart(iso_week, ...) is
                    ' SQL Server's ISO-8601 week number, 1 to 53, formatted as a plain integer.
                    strCol = "datepart(iso_week, CIM_KOPF.DATUM_AUSSTELLUNG)"
                    pstrFormatByRef = "0"
                Case 23
                    strCol = "CIM_KOPF.DATUM_FREIGABE"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 24
                    strCol = "USERS_FREIGABE.KURZ"
                Case 25
                    strCol = "T_TRANSPORTMITTEL_GR.KURZ"
                Case 26
                    strCol = "T_TRANSPORTMITTEL_GR.LANG"
                Case 27
                    strCol = "XML_HDS.DATUM_HAB"
                Case 28
                    strCol = "CIM_KOPF.DATUM_STORNO"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 29
                    strCol = "USERS_STORNO.KURZ"
                Case 30
                    strCol = "CIM_KOPF.DATUM_ABGESCHLOSSEN"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 31
                    strCol = "USERS_ABGESCHLOSSEN.KURZ"
                Case 36
                    ' T_CIM_STATUS_LAST exists only after GetFrom has also joined CIM_STATUS_LAST
                    ' through ID 35.
                    strCol = "T_CIM_STATUS_LAST.NUMMER"
                Case 37
                    strCol = "T_CIM_STATUS_LAST.LANG"
                Case 38
                    strCol = "T_CIM_STATUS_LAST.KURZ"
                Case 40
                    strCol = "CIM_KOPF_FREE.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 41
                    strCol = "CIM_KOPF_FREE.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 42
                    strCol = "CIM_KOPF_FREE.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 43
                    strCol = "CIM_KOPF_FREE.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 44
                    strCol = "CIM_KOPF_FREE.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 45
                    strCol = "CIM_KOPF_FREE.FREITEXT1"
                Case 46
                    strCol = "CIM_KOPF_FREE.FREITEXT2"
                Case 47
                    strCol = "CIM_KOPF_FREE.FREITEXT3"
                Case 48
                    strCol = "CIM_KOPF_FREE.FREITEXT4"
                Case 49
                    strCol = "CIM_KOPF_FREE.FREITEXT5"
                Case 50
                    strCol = "CIM_KOPF_FREE.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case 51
                    strCol = "CIM_KOPF_FREE.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 52
                    strCol = "CIM_KOPF_FREE.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case 53
                    strCol = "CIM_KOPF_FREE.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case 54
                    strCol = "CIM_KOPF_FREE.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case 56
                    strCol = "CIM_T_RELTABLE1.KURZ"
                Case 57
                    strCol = "CIM_T_RELTABLE1.LANG"
                Case 58
                    strCol = "CIM_T_RELTABLE1.BESCHREIBUNG"
                Case 59
                    strCol = "CIM_T_RELTABLE2.KURZ"
                Case 60
                    strCol = "CIM_T_RELTABLE2.LANG"
                Case 61
                    strCol = "CIM_T_RELTABLE2.BESCHREIBUNG"
                Case 62
                    strCol = "CIM_T_RELTABLE3.KURZ"
                Case 63
                    strCol = "CIM_T_RELTABLE3.LANG"
                Case 64
                    strCol = "CIM_T_RELTABLE3.BESCHREIBUNG"
                Case 65
                    strCol = "CIM_T_RELTABLE4.KURZ"
                Case 66
                    strCol = "CIM_T_RELTABLE4.LANG"
                Case 67
                    strCol = "CIM_T_RELTABLE4.BESCHREIBUNG"
                Case 68
                    strCol = "CIM_T_RELTABLE5.KURZ"
                Case 69
                    strCol = "CIM_T_RELTABLE5.LANG"
                Case 70
                    strCol = "CIM_T_RELTABLE5.BESCHREIBUNG"
                Case 81
                    strCol = "VERTRAG_KOPF_EVU.NUMMER"
                Case 82
                    strCol = "CIM_EVU.PREIS_SUM"
                    pstrFormatByRef = "0.00"
                Case 83
                    strCol = "CIM_EVU.KM_SUM"
                    pstrFormatByRef = "0"
                Case 84
                    strCol = "T_BAHN_KAT.LANG"
                Case 85
                    strCol = "T_KAT_ADRESS.KURZ"
                Case 86
                    strCol = "T_KAT_ADRESS.LANG"
                Case 91
                    strCol = "T_BAHN_STATION.NUMMER"
                Case 92
                    strCol = "T_BAHN_STATION.LANG"
                Case 93
                    strCol = "CIM_EVU_DETAIL.KM"
                    pstrFormatByRef = "0"
                Case 94
                    strCol = "T_BAHN_STATION.IST_GRENZUEBERGANG"
                Case 100
                    ' BAHN_KAT_INLAND, BAHN_KAT_AUSLAND and BAHN_KAT_BINNEN are OUTER APPLY
                    ' aliases, not tables; their column names are the ones chosen inside
                    ' getFromGrenzbahnhofKat.
                    strCol = "BAHN_KAT_INLAND.BAHN_STATION_KURZ"
                Case 101
                    strCol = "BAHN_KAT_INLAND.BAHN_STATION_LANG"
                Case 102
                    strCol = "BAHN_KAT_INLAND.BAHN_STATION_NR"
                Case 103
                    strCol = "BAHN_KAT_AUSLAND.BAHN_STATION_KURZ"
                Case 104
                    strCol = "BAHN_KAT_AUSLAND.BAHN_STATION_LANG"
                Case 105
                    strCol = "BAHN_KAT_AUSLAND.BAHN_STATION_NR"
                Case 106
                    strCol = "BAHN_KAT_BINNEN.BAHN_STATION_KURZ"
                Case 107
                    strCol = "BAHN_KAT_BINNEN.BAHN_STATION_LANG"
                Case 108
                    strCol = "BAHN_KAT_BINNEN.BAHN_STATION_NR"

                Case 201
                    strCol = "FB_frachtbriefe.original_filename"
                Case 202
                    strCol = "FB_empfangsbhf.bhfname"
                Case 203
                    strCol = "FB_versandbhf.bhfname"
                Case 204
                    strCol = "T_BAHN_STATION_VERSAND_NATIONEN.KURZ_NATIO"
                Case 206
                    strCol = "T_BAHN_STATION_VERSAND.NUMMER"
                Case 207
                    strCol = "T_BAHN_STATION_VERSAND.LANG"
            End Select
            Return strCol
        End Function
        ''' <summary>
        ''' Returns pStrFrom, or CIM_KOPF when pStrFrom is empty, followed by the join the field ID
        ''' needs. pStrFrom is the text built up by earlier calls, and a join whose exact text
        ''' already occurs in it is not appended again, so several fields sharing a join produce it
        ''' once.
        ''' </summary>
        Public Shared Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String
            Dim blnUnion As Boolean
            Dim strFrom As String = ""
            ' Reports CIM_KOPF to the caller as the driving table; the same value also starts the
            ' result when nothing has been joined yet.
            pBasicTableByRef = "CIM_KOPF"

            If useNewGenerator Then
                Dim demoVal = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
                If demoVal <> "" Then
                    Return demoVal
                End If

            End If

            ' Cases whose join references an alias from another join first call C_GenOld.GetFrom
            ' with the prerequisite ID and replace pStrFrom with the result. Since pStrFrom is
            ' ByVal, this changes only the local copy that is returned below.
            Select Case pId
                Case 3, 4
                    strFrom = " LEFT JOIN ACL  ON ACL.ID = CIM_KOPF.ID_ACL "
                Case 6
                    strFrom = " LEFT JOIN USERS ON USERS.ID = CIM_KOPF.ID_USERS "
                Case 8
                    strFrom = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = CIM_KOPF.ID_USERS_ANDERUNG "
                Case 9
                    strFrom = " LEFT JOIN ACL ACL_ORG  ON ACL_ORG.ID = CIM_KOPF.ID_ACL_ORG "
                Case 12, 13
                    strFrom = " LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = CIM_KOPF.ID_T_TRANSPORTMITTEL "
                Case 15
                    strFrom = " LEFT JOIN BEREITSMELDUNG ON BEREITSMELDUNG.ID = CIM_KOPF.ID_BEREITSMELDUNG "
                Case 16
                    strFrom = " LEFT JOIN ANNAHMESCHEIN ON ANNAHMESCHEIN.ID = CIM_KOPF.ID_ANNAHMESCHEIN "
                Case 20
                    strFrom = " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = CIM_KOPF.ID_VERTRAG_KOPF "
                Case 21, 27
                    ' XML_HDS gives one row per CIM_KOPF ID, holding the distinct HAB_KOPF names
                    ' and dates (convert style 104, dd.mm.yyyy) joined by commas. FOR XML PATH('')
                    ' concatenates values each prefixed with '#!', Replace turns the markers into
                    ' ', ', and STUFF drops the first two characters: names A and B give '#!A#!B',
                    ' then ', A, B', then 'A, B'. SELECT DISTINCT keeps one row per ID, so the
                    ' left join does not multiply head rows.
                    strFrom = "  LEFT JOIN    (   SELECT DISTINCT DETAIL_XML.ID,  ( SELECT  STUFF(Replace((SELECT DISTINCT '#!' + LTRIM(RTRIM(HAB_KOPF.NAME)) AS [text()] FROM CIM_KOPF LEFT JOIN HAB ON HAB.ID_CIM_KOPF = CIM_KOPF.ID LEFT JOIN HAB_KOPF ON HAB_KOPF.ID= HAB.ID_HAB_KOPF WHERE CIM_KOPF.ID = DETAIL_XML.ID FOR XML PATH('')),'#!',', '), 1, 2, '') ) HAB_NAME, ( SELECT  STUFF(Replace((SELECT DISTINCT '#!' + LTRIM(RTRIM(convert(nvarchar(15), HAB_KOPF.DATUM_HAB,104))) AS [text()] FROM CIM_KOPF LEFT JOIN HAB ON HAB.ID_CIM_KOPF = CIM_KOPF.ID LEFT JOIN HAB_KOPF ON HAB_KOPF.ID= HAB.ID_HAB_KOPF WHERE CIM_KOPF.ID = DETAIL_XML.ID FOR XML PATH('')),'#!',', '), 1, 2, '') ) DATUM_HAB FROM CIM_KOPF DETAIL_XML LEFT JOIN HAB ON DETAIL_XML.ID = HAB.ID_CIM_KOPF ) XML_HDS ON XML_HDS.ID = CIM_KOPF.ID"
                Case 35
                    ' Picks, for each head, the CIM_STATUS row with the highest ID; because the
                    ' join is LEFT, heads without status rows keep NULLs.
                    strFrom = " LEFT JOIN CIM_STATUS CIM_STATUS_LAST ON CIM_STATUS_LAST.ID_CIM_KOPF = CIM_KOPF.ID  AND CIM_STATUS_LAST.ID = (SELECT MAX(CIM_STATUS.ID)  FROM CIM_STATUS  WHERE CIM_STATUS.ID_CIM_KOPF = CIM_KOPF.ID) "
                Case 36, 37, 38
                    ' IDs 36 to 38 read T_CIM_STATUS_LAST, which is joined through
                    ' CIM_STATUS_LAST, so the ID 35 join is added first.
                    pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                    strFrom = " LEFT JOIN T_CIM_STATUS T_CIM_STATUS_LAST ON T_CIM_STATUS_LAST.ID = CIM_STATUS_LAST.ID_T_CIM_STATUS "

                Case 24
                    strFrom = " LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = CIM_KOPF.ID_USERS_FREIGABE "
                Case 25, 26
                    pStrFrom = C_GenOld.GetFrom(pTyp, 12, pStrFrom)
                    strFrom = " LEFT JOIN T_TRANSPORTMITTEL_GR on T_TRANSPORTMITTEL_GR.ID= T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR "
                Case 29
                    strFrom = " LEFT JOIN USERS USERS_STORNO ON USERS_STORNO.ID = CIM_KOPF.ID_USERS_STORNO "
                Case 31
                    strFrom = " LEFT JOIN USERS USERS_ABGESCHLOSSEN ON USERS_ABGESCHLOSSEN.ID = CIM_KOPF.ID_USERS_ABGESCHLOSSEN "
                ' All fifteen free-field IDs produce identical join text, so the InStr check at
                ' the end adds CIM_KOPF_FREE only once however many of them are selected; 56 to 70
                ' request it through ID 40 for the same reason.
                Case 40, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54
                    strFrom = " LEFT JOIN  CIM_KOPF_FREE ON CIM_KOPF_FREE.ID_CIM_KOPF = CIM_KOPF.ID "
                Case 56, 57, 58
                    pStrFrom = C_GenOld.GetFrom(pTyp, 40, pStrFrom)
                    strFrom = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE1 ON CIM_T_RELTABLE1.ID = CIM_KOPF_FREE.ID_T_RELTABLE1 "
                Case 59, 60, 61
                    pStrFrom = C_GenOld.GetFrom(pTyp, 40, pStrFrom)
                    strFrom = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE2 ON CIM_T_RELTABLE2.ID = CIM_KOPF_FREE.ID_T_RELTABLE2 "
                Case 62, 63, 64
                    pStrFrom = C_GenOld.GetFrom(pTyp, 40, pStrFrom)
                    strFrom = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE3 ON CIM_T_RELTABLE3.ID = CIM_KOPF_FREE.ID_T_RELTABLE3 "
                Case 65, 66, 67
                    pStrFrom = C_GenOld.GetFrom(pTyp, 40, pStrFrom)
                    strFrom = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE4 ON CIM_T_RELTABLE4.ID = CIM_KOPF_FREE.ID_T_RELTABLE4 "
                Case 68, 69, 70
                    pStrFrom = C_GenOld.GetFrom(pTyp, 40, pStrFrom)
                    strFrom = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE5 ON CIM_T_RELTABLE5.ID = CIM_KOPF_FREE.ID_T_RELTABLE5 "
                ' ID 80 has no column of its own; it is the CIM_EVU join that 81, 84 and 90 build
                ' on.
                Case 80, 82, 83
                    strFrom = " LEFT JOIN CIM_EVU ON CIM_EVU.ID_CIM_KOPF = CIM_KOPF.ID "
                Case 81
                    pStrFrom = C_GenOld.GetFrom(pTyp, 80, pStrFrom)
                    strFrom = " LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_EVU On VERTRAG_KOPF_EVU.ID = CIM_EVU.ID_VERTRAG_KOPF "
                Case 84
                    pStrFrom = C_GenOld.GetFrom(pTyp, 80, pStrFrom)
                    strFrom = " LEFT JOIN T_BAHN_KAT ON T_BAHN_KAT.ID = CIM_EVU.ID_T_BAHN_KAT "
                Case 85, 86
                    ' T_KAT_ADRESS joins on T_BAHN_KAT, which in turn joins on CIM_EVU, so the
                    ' text carried forward must already hold both of those joins before this one
                    ' is appended.
                    pStrFrom = C_GenOld.GetFrom(pTyp, 84, pStrFrom)
                    strFrom = " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID_T_BAHN_KAT = T_BAHN_KAT.ID "
                Case 90, 93
                    pStrFrom = C_GenOld.GetFrom(pTyp, 80, pStrFrom)
                    strFrom = " LEFT JOIN CIM_EVU_DETAIL ON CIM_EVU_DETAIL.ID_CIM_EVU = CIM_EVU.ID "
                Case 91, 92, 94
                    pStrFrom = C_GenOld.GetFrom(pTyp, 90, pStrFrom)
                    strFrom = " LEFT JOIN T_BAHN_STATION On T_BAHN_STATION.ID = CIM_EVU_DETAIL.ID_T_BAHN_STATION "
                Case 100, 101, 102
                    ' Each category gets its own OUTER APPLY under its own alias, so fields from
                    ' all three categories can be selected together without alias clashes.
                    strFrom = getFromGrenzbahnhofKat("IST_INLAND", "BAHN_KAT_INLAND")
                Case 103, 104, 105
                    strFrom = getFromGrenzbahnhofKat("IST_AUSLAND", "BAHN_KAT_AUSLAND")
                Case 106, 107, 108
                    strFrom = getFromGrenzbahnhofKat("IST_BINNEN", "BAHN_KAT_BINNEN")
                Case 200, 201
                    pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                    ' FB_frachtbriefe is reached through the latest status row, so ID 35 is joined
                    ' first; 200 is a join-only ID that 202 and 203 request.
                    strFrom = " LEFT JOIN FB_frachtbriefe On FB_frachtbriefe.ID = CIM_STATUS_LAST.ID_FB_FRACHTBRIEFE "
                Case 202
                    pStrFrom = C_GenOld.GetFrom(pTyp, 200, pStrFrom)
                    strFrom = " LEFT JOIN FB_empfangsbhf On FB_empfangsbhf.ID_FB_frachtbriefe = FB_frachtbriefe.ID "
                Case 203
                    pStrFrom = C_GenOld.GetFrom(pTyp, 200, pStrFrom)
                    strFrom = " LEFT JOIN FB_versandbhf On FB_versandbhf.ID_FB_frachtbriefe = FB_frachtbriefe.ID "
                Case 204
                    pStrFrom = C_GenOld.GetFrom(pTyp, 206, pStrFrom)
                    strFrom = " LEFT JOIN T_NATIONEN T_BAHN_STATION_VERSAND_NATIONEN  On T_BAHN_STATION_VERSAND_NATIONEN.ID = T_BAHN_STATION_VERSAND.ID_T_NATIONEN"
                Case 205
                    pStrFrom = C_GenOld.GetFrom(pTyp, 203, pStrFrom)
                    ' Finds the station whose NUMMER equals the sending station number in
                    ' FB_versandbhf and that is also one of this head's CIM_EVU_DETAIL stations.
                    ' OUTER APPLY keeps the head row, with a NULL ID, when no station matches.
                    strFrom = " outer apply (select TBS.ID from T_BAHN_STATION TBS left join CIM_EVU CE on CE.ID_CIM_KOPF = CIM_KOPF.ID left join CIM_EVU_DETAIL CED on CED.ID_CIM_EVU = CE.ID WHERE TBS.NUMMER = FB_versandbhf.bhfnr AND TBS.ID = CED.ID_T_BAHN_STATION) T_BAHN_VERSAND_ID"
                Case 206, 207
                    ' Longest chain: 206 and 207 need 205, which needs 203 (FB_versandbhf), which
                    ' needs 200 (FB_frachtbriefe), which needs 35 (CIM_STATUS_LAST). Each alias
                    ' must already be in the text before the join that references it.
                    pStrFrom = C_GenOld.GetFrom(pTyp, 205, pStrFrom)
                    strFrom = " LEFT JOIN T_BAHN_STATION T_BAHN_STATION_VERSAND ON T_BAHN_STATION_VERSAND.ID = T_BAHN_VERSAND_ID.ID"
            End Select

            ' An empty accumulated text means this is the first join, so the base table starts the
            ' clause.
            If pStrFrom = "" Then pStrFrom = pBasicTableByRef
            If blnUnion Then
                GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, strFrom) = 0, strFrom, "")
            Else
                ' Appends the join unless its exact text is already present. Example: pId 6 with
                ' an empty pStrFrom gives "CIM_KOPF LEFT JOIN USERS ON USERS.ID =
                ' CIM_KOPF.ID_USERS ", and calling again with that result returns it unchanged.
                ' IDs without a join, such as 1, 2 or 5, leave strFrom empty and add nothing.
                GetFrom = pStrFrom & If(InStr(pStrFrom, strFrom) = 0, strFrom, "")
            End If
        End Function

        ''' <summary>
        ''' Builds an OUTER APPLY listing the border-crossing stations (IST_GRENZUEBERGANG = 1)
        ''' among this head's EVU details whose category has the bahnTyp flag column set to 1. It
        ''' exposes KURZ, LANG and NUMMER under the tblAllias alias. bahnTyp is concatenated in as a
        ''' column name, and callers pass only IST_INLAND, IST_AUSLAND or IST_BINNEN. Each matching
        ''' station yields its own row for the head, and the INNER JOIN on T_KAT_ADRESS drops
        ''' details whose category has no address row.
        ''' </summary>
        Private Shared Function getFromGrenzbahnhofKat(ByVal bahnTyp As String, ByVal tblAllias As String) As String
            Return " OUTER APPLY (SELECT  T_BAHN_STATION.KURZ BAHN_STATION_KURZ  ,T_BAHN_STATION.LANG BAHN_STATION_LANG  ,T_BAHN_STATION.NUMMER BAHN_STATION_NR  FROM CIM_EVU_DETAIL   LEFT JOIN T_BAHN_STATION ON T_BAHN_STATION.ID = CIM_EVU_DETAIL.ID_T_BAHN_STATION  LEFT JOIN CIM_EVU ON CIM_EVU.ID = CIM_EVU_DETAIL.ID_CIM_EVU  LEFT JOIN T_BAHN_KAT ON T_BAHN_KAT.ID = CIM_EVU.ID_T_BAHN_KAT  INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID_T_BAHN_KAT = T_BAHN_KAT.ID AND  T_BAHN_KAT." & bahnTyp & " = 1  WHERE T_BAHN_STATION.IST_GRENZUEBERGANG = 1  AND CIM_EVU.ID_CIM_KOPF = CIM_KOPF.ID  ) " & tblAllias
        End Function

        ''' <summary>
        ''' Returns the KURZ of a T_KAT_ADRESS row whose T_BAHN_KAT has the bahnTyp flag set to 1;
        ''' the second argument serves as the fallback caption when no such row exists.
        ''' </summary>
        Private Shared Function getNameGrenzbahnhofKat(ByVal bahnTyp As String, ByVal tblAllias As String) As String
            Dim nameKat = ""
            Dim dt = C_Data.Table("SELECT T_KAT_ADRESS.KURZ FROM T_KAT_ADRESS " & vbCrLf &
                    "                    INNER JOIN T_BAHN_KAT ON T_BAHN_KAT.ID = T_KAT_ADRESS.ID_T_BAHN_KAT" & vbCrLf &
                    "                    where T_BAHN_KAT." & bahnTyp & " = 1")
            ' The query has no ORDER BY, so the database decides which row comes first when
            ' several categories carry the flag.
            If dt.Rows.Count > 0 Then
                nameKat = dt.Rows(0)("KURZ").ToString()
            Else
                nameKat = tblAllias
            End If

            dt = Nothing
            Return nameKat
        End Function

    End Class

End Namespace
