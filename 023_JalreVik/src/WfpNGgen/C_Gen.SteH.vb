' Provides the STEH module's column catalogue for a generator that builds SQL over
' STEH_PROTOKOLL_KOPF and the tables joined to it. A numeric column id ties the three methods
' together. ComboTypArr registers each selectable id in the combo array together with a dictionary
' entry and a group title. GetColumn turns an id into a SQL expression, with an optional format
' and aggregate. GetFrom appends the LEFT JOIN that the same id needs to a growing FROM part, so
' ids, GetColumn cases and GetFrom cases must stay in step. A shared flag, read once from the
' DEMO_GENERATOR option, sends each call to a Demo_ method first; ComboTypArr then stops, while
' the other two methods fall back to their own cases when the demo result is empty.
Imports System
Imports Microsoft.Data.SqlClient

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.BandedGrid

Namespace WfpNGgen
''' <summary>Modulspezifische Spalten-Generierung</summary>
Public Class C_Gen_Steh
    Inherits C_GenOld

    ''' <summary>Demo-Modus: Neuer Generator aktiv</summary>
    Private Shared useNewGenerator As Boolean = (LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR") = 1)

    ''' <summary>
    ''' Shared constructor, run once before the class is first used. VB assigns useNewGenerator
    ''' before this body runs, so the flag is already read here, and it stays fixed for the lifetime
    ''' of the application domain: only an option value of exactly 1 enables it. The value returned
    ''' by GetModule is not kept.
    ''' </summary>
    Shared Sub New()
        If useNewGenerator Then
            JaldeRio.GenModuleRegistry.GetModule("STEH", Nothing)
        End If
    End Sub

    ''' <summary>Schreibt und gruppiert alle Columns nach ihrem Group-Text (Key des Dictionaries)</summary>
    Public Overloads Shared Sub ComboTypArr(ByRef pArrComboByRef(,) As String, ByVal pNodeTag As String)
        ' With the flag on, Demo_ComboTypArr fills the array under the module key STEH and nothing
        ' below runs. The legacy list is built only when the flag is off.
        If useNewGenerator Then
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "STEH")
            Return
        Else
            'BASETABLE / STOCKNUMMER / TITELTABELLE
            Dim dicBasic As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "2445, 2447,4580", "")
            'AGGREGATFUNKTIONEN
            Dim dicAggregate As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "60, 61, 62, 63, 90, 91,262,328, 331, 340, 373,446, 471, 473, 474, 475, 477, 478, 489, 490,573, 576,949, 950,1070, 1071,1302, 1303, 1304, 1305, 1306, 1308, 1309, 1310, 1311, 1312, 1313, 1314, 1315, 1316, 1317, 1318, 1319, 1321, 1322, 1323, 1324, 1327, 1328, 1329, 1330, 1377,1546, 1556, 1557,1772, 1845, 1846, 1874, 1875, 2140, 2141,5038,2277, 2563, 2564, 2567, 2568, 2768, 2806, 2807,3193,3038,3049,3083,3107,3106,3105,3045,3055,3054,3064", "")
            ' The Dictionary indexer throws KeyNotFoundException for an absent key. Every key
            ' looked up here and in the Addlv calls below must therefore be requested in the
            ' matching id list of LoadGeneratorColString above; dropping a key from a list breaks
            ' the whole method. The three entries read here become the group titles passed as the
            ' fourth Addlv argument.
            Dim TitleBasicID As StringsColumn = dicBasic("2445")
            Dim TitleAggrID As StringsColumn = dicBasic("2447")
            Dim TitleKopf As StringsColumn = dicBasic("4580")
            ' ''--'''Numerische Columns
            ''Porto gibt es nicht im STEH Modul
            Addlv(pArrComboByRef, 1, New StringsColumn("ID"), TitleBasicID, False)
            ' The second argument is the column id that GetColumn and GetFrom later receive. For
            ' example, id 2 resolves to STEH_PROTOKOLL_KOPF.NUMMER and needs no join. Id 1 above
            ' is the only one built from a literal StringsColumn rather than a dictionary entry.
            Addlv(pArrComboByRef, 2, dicAggregate("1327"), TitleBasicID, False)
            Addlv(pArrComboByRef, 3, dicAggregate("90"), TitleBasicID, False)
            Addlv(pArrComboByRef, 4, dicAggregate("60"), TitleBasicID, False)
            Addlv(pArrComboByRef, 5, dicAggregate("62"), TitleBasicID, False)
            Addlv(pArrComboByRef, 6, dicAggregate("61"), TitleBasicID, False)
            Addlv(pArrComboByRef, 7, dicAggregate("63"), TitleBasicID, False)
            Addlv(pArrComboByRef, 8, dicAggregate("1328"), TitleBasicID, False)
            ' Id 9 is the position ID, STEH_PROTOKOLL.ID, and is filed under TitleAggrID instead
            ' of TitleBasicID. Selecting it makes GetFrom add the STEH_PROTOKOLL join.
            Addlv(pArrComboByRef, 9, dicAggregate("5038"), TitleAggrID, False)
            Addlv(pArrComboByRef, 10, dicAggregate("1324"), TitleBasicID, False)
            Addlv(pArrComboByRef, 11, dicAggregate("1329"), TitleBasicID, False)
            Addlv(pArrComboByRef, 12, dicAggregate("1330"), TitleBasicID, False)

            'Reltable1-16 - Kurz & Lang
            Addlv(pArrComboByRef, 13, {dicAggregate("1308"), dicAggregate("1070")}, TitleBasicID, False)
            ' Two-element arrays pair a table entry with a variant entry. Checked against
            ' GetColumn, 1070 goes with a KURZ column and 1071 with a LANG column. Id 13
            ' {1308,1070} is therefore T_STEH_WUCHSREGION.KURZ, and this id 14 is its LANG column.
            Addlv(pArrComboByRef, 14, {dicAggregate("1308"), dicAggregate("1071")}, TitleBasicID, False)
            ' Id 48 is placed between 14 and 15, so the call order here does not follow id order.
            ' It resolves to ADR.KURZBEZEICHNUNG through the ADR join in GetFrom.
            Addlv(pArrComboByRef, 48, dicAggregate("1377"), TitleBasicID, False)
            ' Keys 1302 to 1306 accompany T_RELTABLE1 to 5, and keys 1309 to 1319 accompany
            ' T_RELTABLE6 to 16. Id 15 {1302,1070} thus resolves to T_RELTABLE1.KURZ.
            Addlv(pArrComboByRef, 15, {dicAggregate("1302"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 16, {dicAggregate("1302"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 17, {dicAggregate("1303"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 18, {dicAggregate("1303"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 19, {dicAggregate("1304"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 20, {dicAggregate("1304"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 21, {dicAggregate("1305"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 22, {dicAggregate("1305"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 23, {dicAggregate("1306"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 24, {dicAggregate("1306"), dicAggregate("1071")}, TitleBasicID, False)
            '7. Kurz & Lang
            Addlv(pArrComboByRef, 25, {dicAggregate("1309"), dicAggregate("1070")}, TitleBasicID, False)
            ' The ids follow a fixed pattern: T_RELTABLEn KURZ is id 2n+13 and LANG is id 2n+14.
            ' For example, T_RELTABLE10 gives ids 33 and 34, matching keys 1313 with 1070 and
            ' 1071.
            Addlv(pArrComboByRef, 26, {dicAggregate("1309"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 27, {dicAggregate("1310"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 28, {dicAggregate("1310"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 29, {dicAggregate("1311"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 30, {dicAggregate("1311"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 31, {dicAggregate("1312"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 32, {dicAggregate("1312"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 33, {dicAggregate("1313"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 34, {dicAggregate("1313"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 35, {dicAggregate("1314"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 36, {dicAggregate("1314"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 37, {dicAggregate("1315"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 38, {dicAggregate("1315"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 39, {dicAggregate("1316"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 40, {dicAggregate("1316"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 41, {dicAggregate("1317"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 42, {dicAggregate("1317"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 43, {dicAggregate("1318"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 44, {dicAggregate("1318"), dicAggregate("1071")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 45, {dicAggregate("1319"), dicAggregate("1070")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 46, {dicAggregate("1319"), dicAggregate("1071")}, TitleBasicID, False)

            ' Ids 49 to 52 are the NUMMER and LANG columns of T_KLR_PROJEKT and T_KLR_BETRIEBSNR.
            ' Both tables are joined directly on the head table.
            Addlv(pArrComboByRef, 49, dicAggregate("2140"), TitleBasicID, False)
            Addlv(pArrComboByRef, 50, dicAggregate("2141"), TitleBasicID, False)
            Addlv(pArrComboByRef, 51, dicAggregate("1546"), TitleBasicID, False)
            Addlv(pArrComboByRef, 52, dicAggregate("1772"), TitleBasicID, False)
            ' From here the title switches to TitleAggrID for position-level data. Ids 53 to 62
            ' read STEH_PROTOKOLL or tables reached through it, and GetFrom requests the position
            ' join first for them.
            Addlv(pArrComboByRef, 53, dicAggregate("489"), TitleAggrID, False) ''holzart kurz
            Addlv(pArrComboByRef, 54, dicAggregate("490"), TitleAggrID, False) ''holzart lang
            Addlv(pArrComboByRef, 55, dicAggregate("1321"), TitleAggrID, False) ''holzart Bhd
            Addlv(pArrComboByRef, 56, dicAggregate("1322"), TitleAggrID, False) ''hlzart Stufe
            ' Ids 57 and 58 are the only ids for which GetColumn sets an aggregate: SUM, with
            ' format 0.00.
            Addlv(pArrComboByRef, 57, dicAggregate("573"), TitleAggrID, False) ''Stück
            Addlv(pArrComboByRef, 58, dicAggregate("576"), TitleAggrID, False) ''Kubatur
            Addlv(pArrComboByRef, 59, dicAggregate("340"), TitleAggrID, False)
            Addlv(pArrComboByRef, 62, dicAggregate("2277"), TitleAggrID, False) ''NA
            Addlv(pArrComboByRef, 60, dicAggregate("949"), TitleAggrID, False) ''Kalamität
            Addlv(pArrComboByRef, 61, dicAggregate("1323"), TitleAggrID, False)
            ' Ids 63 to 66 read coordinates through database functions applied to
            ' GEO_POSITION.GEO. That table is joined via the position row.
            Addlv(pArrComboByRef, 63, dicAggregate("1874"), TitleAggrID, False) ''koordinate y
            Addlv(pArrComboByRef, 64, dicAggregate("1875"), TitleAggrID, False) ''koordinate x
            Addlv(pArrComboByRef, 65, dicAggregate("1845"), TitleAggrID, False) ''koordinate y DMS
            Addlv(pArrComboByRef, 66, dicAggregate("1846"), TitleAggrID, False) ''koordinate x DMS
            Addlv(pArrComboByRef, 67, dicAggregate("1556"), TitleBasicID, False)
            Addlv(pArrComboByRef, 68, dicAggregate("1557"), TitleBasicID, False)
            ' Ids 69 to 84 pair each reference-table key with 2768, matching the BESCHREIBUNG
            ' column of T_RELTABLE1 to 16 in GetColumn. They reuse the join of the KURZ and LANG
            ' ids; for example, id 69 shares the T_RELTABLE1 join with ids 15 and 16.
            Addlv(pArrComboByRef, 69, {dicAggregate("1302"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 70, {dicAggregate("1303"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 71, {dicAggregate("1304"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 72, {dicAggregate("1305"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 73, {dicAggregate("1306"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 74, {dicAggregate("1309"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 75, {dicAggregate("1310"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 76, {dicAggregate("1311"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 77, {dicAggregate("1312"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 78, {dicAggregate("1313"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 79, {dicAggregate("1314"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 80, {dicAggregate("1315"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 81, {dicAggregate("1316"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 82, {dicAggregate("1317"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 83, {dicAggregate("1318"), dicAggregate("2768")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 84, {dicAggregate("1319"), dicAggregate("2768")}, TitleBasicID, False)
            ' Ids 85 to 90 pass single-element arrays instead of a bare StringsColumn. They
            ' resolve to T_FWJ, T_QUASATOR and T_GEMARKUNG columns, each joined directly on the
            ' head table.
            Addlv(pArrComboByRef, 85, {dicAggregate("331")}, TitleBasicID, False) 'FWJ
            Addlv(pArrComboByRef, 86, {dicAggregate("446")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 87, {dicAggregate("2806")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 88, {dicAggregate("2807")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 89, {dicAggregate("950")}, TitleBasicID, False)
            Addlv(pArrComboByRef, 90, {dicAggregate("328")}, TitleBasicID, False)
            ' Ids 91 to 94 come from TSM_HAG_FORD and TSM_HAG_FREE_1, which GetFrom reaches
            ' through T_HOLZART.
            Addlv(pArrComboByRef, 91, dicAggregate("2563"), TitleAggrID, False) '' ID Kurz 
            Addlv(pArrComboByRef, 92, dicAggregate("2564"), TitleAggrID, False) '' ID Lang
            Addlv(pArrComboByRef, 93, dicAggregate("2567"), TitleAggrID, False) '' ID Kurz
            Addlv(pArrComboByRef, 94, dicAggregate("2568"), TitleAggrID, False) '' ID Lang
            Addlv(pArrComboByRef, 95, dicAggregate("373"), TitleAggrID, False)

            ' Ids 96 and 97 return to TitleBasicID. They are the ACL_ORG alias and a remark column
            ' on the head table itself.
            Addlv(pArrComboByRef, 96, dicAggregate("91"), TitleBasicID, False)
            Addlv(pArrComboByRef, 97, dicAggregate("3193"), TitleBasicID, False)

            ' Only ids 98 to 107 are added with TitleKopf and True. They are the OBRINO_KOPF columns
            ' and the columns joined through it.
            Addlv(pArrComboByRef, 98, dicAggregate("3038"), TitleKopf, True)
            Addlv(pArrComboByRef, 99, dicAggregate("3049"), TitleKopf, True)
            Addlv(pArrComboByRef, 100, dicAggregate("3083"), TitleKopf, True)
            Addlv(pArrComboByRef, 101, dicAggregate("3107"), TitleKopf, True)
            Addlv(pArrComboByRef, 102, dicAggregate("3106"), TitleKopf, True)
            Addlv(pArrComboByRef, 103, dicAggregate("3105"), TitleKopf, True)
            Addlv(pArrComboByRef, 104, dicAggregate("3045"), TitleKopf, True)
            Addlv(pArrComboByRef, 105, dicAggregate("3055"), TitleKopf, True)
            Addlv(pArrComboByRef, 106, dicAggregate("3054"), TitleKopf, True)
            Addlv(pArrComboByRef, 107, dicAggregate("3064"), TitleKopf, True)

        End If
    End Sub
    ''' <summary>Gibt die Spalte aufgrund des NodeTages mit der Id aus</summary>
    ''' <param name="pTyp">NodeTag!</param>
    ''' <param name="pId">Id der Spalte</param>
    ''' <param name="pAgregate">Wenn True wird die Agregatfunktion in den COLSUM aufgenommen (normal ist False)</param>
    ''' <param name="pInGroupBy">Ist die Spalte im GROUP BY enthalten (für Order BY) normal ist False</param>
    Public Overloads Shared Function GetColumn(ByVal pTyp As String, _
                                   ByVal pId As Integer, _
                                   ByVal pAgregate As Boolean, _
                                   ByVal pInGroupBy As Boolean, _
                                   ByRef pstrFormatByRef As String, _
                                   ByRef pstrAgregateByRef As String) As String
        ' ''-----------------------------------------------------------------------------------------
        Dim strColumn As String = ""
        ' Both outputs are cleared before either path runs, so a caller reusing its variables
        ' never keeps a format or aggregate from an earlier id.
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        If useNewGenerator Then
            Dim resultNew = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            ' A non-empty demo result is returned as is. An empty one falls through to the cases
            ' below, so ids unknown to the demo generator still resolve.
            If resultNew <> "" Then Return resultNew
        End If

        ' Ids without a case, such as 0, 47 or anything above 107, leave strColumn empty, and the
        ' method returns an empty string.
        Select Case pId
            'numerisch
            Case 1   'ID - Kopf!!!
                strColumn = "STEH_PROTOKOLL_KOPF.ID" 'ID
                pstrFormatByRef = "0"
            Case 2
                strColumn = "STEH_PROTOKOLL_KOPF.NUMMER"
            Case 3
                ' The aliases used here must match those introduced by GetFrom for the same id.
                ' For example, id 6 reads USERS_AND.KURZ from the second USERS join.
                strColumn = "ACL.KURZ"
            Case 4
                strColumn = "USERS.KURZ"
            Case 5
                strColumn = "STEH_PROTOKOLL_KOPF.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 6
                strColumn = "USERS_AND.KURZ"
            Case 7
                strColumn = "STEH_PROTOKOLL_KOPF.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 8
                strColumn = "STEH_PROTOKOLL_KOPF.DATUM_PROTOKOLL"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 9
                strColumn = "STEH_PROTOKOLL.ID" 'ID
                pstrFormatByRef = "0"
            Case 10
                strColumn = "STEH_PROTOKOLL_KOPF.KORR_FAKTOR"
                pstrFormatByRef = "0.00"
            Case 11
                strColumn = "STEH_PROTOKOLL_KOPF.ZUSATZTEXT"
            Case 12
                strColumn = "STEH_PROTOKOLL_KOPF.BEMERKUNG_INTERN"
            Case 13
                strColumn = "T_STEH_WUCHSREGION.KURZ"
            Case 14
                strColumn = "T_STEH_WUCHSREGION.LANG"
            Case 15
                strColumn = "T_RELTABLE1.KURZ"
            Case 16
                strColumn = "T_RELTABLE1.LANG"
            Case 17
                strColumn = "T_RELTABLE2.KURZ"
            Case 18
                strColumn = "T_RELTABLE2.LANG"
            Case 19
                strColumn = "T_RELTABLE3.KURZ"
            Case 20
                strColumn = "T_RELTABLE3.LANG"
            Case 21
                strColumn = "T_RELTABLE4.KURZ"
            Case 22
                strColumn = "T_RELTABLE4.LANG"
            Case 23
                strColumn = "T_RELTABLE5.KURZ"
            Case 24
                strColumn = "T_RELTABLE5.LANG"
            Case 25
                strColumn = "T_RELTABLE6.KURZ"
            Case 26
                strColumn = "T_RELTABLE6.LANG"
            Case 27
                strColumn = "T_RELTABLE7.KURZ"
            Case 28
                strColumn = "T_RELTABLE7.LANG"
            Case 29
                strColumn = "T_RELTABLE8.KURZ"
            Case 30
                strColumn = "T_RELTABLE8.LANG"
            Case 31
                strColumn = "T_RELTABLE9.KURZ"
            Case 32
                strColumn = "T_RELTABLE9.LANG"
            Case 33
                strColumn = "T_RELTABLE10.KURZ"
            Case 34
                strColumn = "T_RELTABLE10.LANG"
            Case 35
                strColumn = "T_RELTABLE11.KURZ"
            Case 36
                strColumn = "T_RELTABLE11.LANG"
            Case 37
                strColumn = "T_RELTABLE12.KURZ"
            Case 38
                strColumn = "T_RELTABLE12.LANG"
            Case 39
                strColumn = "T_RELTABLE13.KURZ"
            Case 40
                strColumn = "T_RELTABLE13.LANG"
            Case 41
                strColumn = "T_RELTABLE14.KURZ"
            Case 42
                strColumn = "T_RELTABLE14.LANG"
            Case 43
                strColumn = "T_RELTABLE15.KURZ"
            Case 44
                strColumn = "T_RELTABLE15.LANG"
            Case 45
                strColumn = "T_RELTABLE16.KURZ"
            Case 46
                strColumn = "T_RELTABLE16.LANG"
            Case 48
                strColumn = "ADR.KURZBEZEICHNUNG"
            Case 49
                strColumn = "T_KLR_PROJEKT.NUMMER"
            Case 50
                strColumn = "T_KLR_PROJEKT.LANG"
            Case 51
                strColumn = "T_KLR_BETRIEBSNR.NUMMER"
            Case 52
                strColumn = "T_KLR_BETRIEBSNR.LANG"
            Case 53
                strColumn = "T_HOLZART.KURZ"
            Case 54
                strColumn = "T_HOLZART.LANG"
            Case 55
                strColumn = "T_STEH_BHD_STUFEN.BHD"
                pstrFormatByRef = "0"
            Case 56
                strColumn = "T_STEH_BHD_STUFEN.STUFE"
                pstrFormatByRef = "0"
            Case 57
                strColumn = "STEH_PROTOKOLL.STUCK"
                pstrFormatByRef = "0.00"
                pstrAgregateByRef = "SUM"
            Case 58
                strColumn = "STEH_PROTOKOLL.KUBATUR"
                pstrFormatByRef = "0.00"
                pstrAgregateByRef = "SUM"
            Case 59
                strColumn = "T_NA.KURZ"
            Case 60
                strColumn = "T_KALAMITAET.KURZ"
            Case 61
                strColumn = "STEH_PROTOKOLL.PARZELLE"
            Case 62
                strColumn = "TSM_NAG.KURZ"
            Case 63
                ' Only the plain X and Y coordinate functions get a format; the _DMS variants at
                ' ids 65 and 66 return their value without one.
                strColumn = "dbo.GetCoordinate_Y(GEO_POSITION.GEO)"
                pstrFormatByRef = "0f"
            Case 64
                strColumn = "dbo.GetCoordinate_X(GEO_POSITION.GEO)"
                pstrFormatByRef = "0f"
            Case 65
                strColumn = "dbo.GetCoordinate_Y_DMS(GEO_POSITION.GEO)"
            Case 66
                strColumn = "dbo.GetCoordinate_X_DMS(GEO_POSITION.GEO)"
            Case 67
                strColumn = "AUFTRAG_KOPF.NUMMER"
            Case 68
                strColumn = "AUFTRAG_KOPF.NAME"
            Case 69
                strColumn = "T_RELTABLE1.BESCHREIBUNG"
            Case 70
                strColumn = "T_RELTABLE2.BESCHREIBUNG"
            Case 71
                strColumn = "T_RELTABLE3.BESCHREIBUNG"
            Case 72
                strColumn = "T_RELTABLE4.BESCHREIBUNG"
            Case 73
                strColumn = "T_RELTABLE5.BESCHREIBUNG"
            Case 74
                strColumn = "T_RELTABLE6.BESCHREIBUNG"
            Case 75
                strColumn = "T_RELTABLE7.BESCHREIBUNG"
            Case 76
                strColumn = "T_RELTABLE8.BESCHREIBUNG"
            Case 77
                strColumn = "T_RELTABLE9.BESCHREIBUNG"
            Case 78
                strColumn = "T_RELTABLE10.BESCHREIBUNG"
            Case 79
                strColumn = "T_RELTABLE11.BESCHREIBUNG"
            Case 80
                strColumn = "T_RELTABLE12.BESCHREIBUNG"
            Case 81
                strColumn = "T_RELTABLE13.BESCHREIBUNG"
            Case 82
                strColumn = "T_RELTABLE14.BESCHREIBUNG"
            Case 83
                strColumn = "T_RELTABLE15.BESCHREIBUNG"
            Case 84
                strColumn = "T_RELTABLE16.BESCHREIBUNG"
            Case 85
                strColumn = "T_FWJ.KURZ"
            Case 86
                strColumn = "T_FWJ.LANG"
            Case 87
                strColumn = "T_QUASATOR.WO_KURZ"
            Case 88
                strColumn = "T_QUASATOR.WO_LANG"
            Case 89
                strColumn = "T_QUASATOR.LANG"
            Case 90
                strColumn = "T_GEMARKUNG.GEMARKUNG"
            Case 91
                strColumn = "TSM_HAG_FORD.KURZ"
            Case 92
                strColumn = "TSM_HAG_FORD.LANG"
            Case 93
                strColumn = "TSM_HAG_FREE_1.KURZ"
            Case 94
                strColumn = "TSM_HAG_FREE_1.LANG"
            Case 95
                ' Builds a CASE expression instead of naming a column. IST_LNH equal to 1 yields
                ' the colStringUni text for key 1294. A value of 0, or NULL (mapped to 0 by
                ' ISNULL), yields the text for key 1295. Both texts are placed between single
                ' quotes directly in the SQL.
                strColumn = "(CASE WHEN ISNULL(T_HOLZART.IST_LNH,0) = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
            Case 96
                strColumn = "ACL_ORG.KURZ"
            Case 97
                strColumn = "STEH_PROTOKOLL_KOPF.BEMERKUNG_EXTERN"
            Case 98
                ' Ids 98 to 107 read OBRINO_KOPF and the tables joined through it. The two ADR
                ' aliases keep the two linked address rows apart.
                strColumn = "OBRINO_KOPF.NAME"
            Case 99
                strColumn = "T_OBRINO_MASSNAHMEN.KURZ"
            Case 100
                strColumn = "T_OBRINO_MASSNAHMEN.LANG"
            Case 101
                strColumn = "OBRINO_ADR_ANSPP.NUMMER"
            Case 102
                strColumn = "OBRINO_ADR_ANSPP.KURZBEZEICHNUNG"
            Case 103
                strColumn = "ADR_EINSATZLEITER.NUMMER"
            Case 104
                strColumn = "ADR_EINSATZLEITER.KURZBEZEICHNUNG"
            Case 105
                strColumn = "OBRINO_KOPF.DATUM_BEGINN"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 106
                strColumn = "OBRINO_KOPF.DATUM_ENDE"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 107
                strColumn = "OBRINO_KOPF.BEMERKUNG"
        End Select
        Return strColumn

    End Function
    ''' <summary>
    ''' Holt den FROM-Part eines Selects wenn mehrere Tabellen benötigt werden
    ''' </summary>
    ''' <param name="pTyp">Type - NodeTag</param>
    ''' <param name="pId">Die Id der Spalte</param>
    ''' <param name="pStrFrom">Der bisherige FROM-Query-Part</param>
    ''' <param name="pBasicTableByRef">Kopffelder-Download!!</param>
    ''' <returns>Part der FROM-Klausel</returns>
    ''' <remarks>9.10.2006 </remarks>
    Public Overloads Shared Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, _
                                   ByVal pStrFrom As String, _
                                   ByRef pBasicTableByRef As String) As String
        ' ''-----------------------------------------------------------------------------------------
        Dim cIsLangByGeneral As Boolean
        Dim strColumn As String = ""
        ' The base table name is handed back on every call, even before the demo shortcut. It also
        ' starts the FROM part when the caller passes none.
        pBasicTableByRef = "STEH_PROTOKOLL_KOPF"

        If useNewGenerator Then
            Dim resultNew = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            ' As in GetColumn, an empty demo result falls back to the joins below.
            If resultNew <> "" Then Return resultNew
        End If

        ' Ids whose columns sit on STEH_PROTOKOLL_KOPF itself need no join and leave strColumn
        ' empty. These are 1 and 2, and, having no case at all, 5, 7, 8, 10 to 12 and 97.
        Select Case pId
            Case 1   'Kopffelder-Download!
            Case 2
            Case 3
                strColumn = " LEFT JOIN ACL ON ACL.ID = STEH_PROTOKOLL_KOPF.ID_ACL "
            Case 4
                strColumn = " LEFT JOIN USERS ON USERS.ID = STEH_PROTOKOLL_KOPF.ID_USERS "
            ' USERS is joined twice under different aliases. The two join texts differ, so the
            ' duplicate check at the end keeps both.
            Case 6
                strColumn = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = STEH_PROTOKOLL_KOPF.ID_USERS_ANDERUNG"
            Case 13, 14
                strColumn = " LEFT JOIN T_STEH_WUCHSREGION ON T_STEH_WUCHSREGION.ID = STEH_PROTOKOLL_KOPF.ID_T_STEH_WUCHSREGION "
            ' All sixteen T_RELTABLEn aliases point at the single table T_RELTABLE through
            ' different head foreign keys. The KURZ, LANG and BESCHREIBUNG ids of the same n share
            ' one join text, so selecting ids 15, 16 and 69 together adds the join once.
            Case 15, 16, 69
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE1 "
            Case 17, 18, 70
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE2 "
            Case 19, 20, 71
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE3 "
            Case 21, 22, 72
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE4 "
            Case 23, 24, 73
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE5 "
            Case 25, 26, 74
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE6 ON T_RELTABLE6.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE6 "
            Case 27, 28, 75
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE7 ON T_RELTABLE7.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE7 "
            Case 29, 30, 76
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE8 ON T_RELTABLE8.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE8 "
            Case 31, 32, 77
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE9 ON T_RELTABLE9.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE9 "
            Case 33, 34, 78
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE10 ON T_RELTABLE10.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE10 "
            Case 35, 36, 79
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE11 ON T_RELTABLE11.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE11 "
            Case 37, 38, 80
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE12 ON T_RELTABLE12.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE12 "
            Case 39, 40, 81
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE13 ON T_RELTABLE13.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE13 "
            Case 41, 42, 82
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE14 ON T_RELTABLE14.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE14 "
            Case 43, 44, 83
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE15 ON T_RELTABLE15.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE15 "
            Case 45, 46, 84
                strColumn = " LEFT JOIN T_RELTABLE T_RELTABLE16 ON T_RELTABLE16.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE16 "
            Case 47, 48
                strColumn = " LEFT JOIN ADR ON ADR.ID = STEH_PROTOKOLL_KOPF.ID_ADR_WB"
            Case 49, 50
                strColumn = " LEFT JOIN T_KLR_PROJEKT ON T_KLR_PROJEKT.ID = STEH_PROTOKOLL_KOPF.ID_T_KLR_PROJEKT"
            Case 51, 52
                strColumn = " LEFT JOIN T_KLR_BETRIEBSNR ON T_KLR_BETRIEBSNR.ID = STEH_PROTOKOLL_KOPF.ID_T_KLR_BETRIEBSNR"
                ''---Positionsfelder-------------------------------
            Case 9, 57, 58, 61
                ' Joining STEH_PROTOKOLL on the head ID produces one result row per matching
                ' position row. Head columns therefore repeat when several rows match.
                strColumn = " LEFT JOIN STEH_PROTOKOLL ON STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF = STEH_PROTOKOLL_KOPF.ID"
            Case 53, 54, 95
                ' T_HOLZART is joined on a STEH_PROTOKOLL column. The FROM part for id 57 is
                ' therefore requested first and replaces pStrFrom, so this join comes after it.
                ' Ids 55 to 60 and 63 to 66 follow the same pattern.
                pStrFrom = GetFrom(pTyp, 57, pStrFrom)
                strColumn = " LEFT JOIN T_HOLZART ON T_HOLZART.ID =STEH_PROTOKOLL.ID_T_HOLZART "
            Case 55, 56
                pStrFrom = GetFrom(pTyp, 57, pStrFrom)
                strColumn = " LEFT JOIN T_STEH_BHD_STUFEN ON T_STEH_BHD_STUFEN.ID =STEH_PROTOKOLL.ID_T_STEH_BHD_STUFEN "
            Case 59
                pStrFrom = GetFrom(pTyp, 57, pStrFrom)
                strColumn = " LEFT JOIN T_NA ON T_NA.ID =STEH_PROTOKOLL.ID_T_NA "
            Case 60
                pStrFrom = GetFrom(pTyp, 57, pStrFrom)
                strColumn = " LEFT JOIN T_KALAMITAET ON T_KALAMITAET.ID =STEH_PROTOKOLL.ID_T_KALAMITAET "
            Case 62
                ' TSM_NAG is joined on a T_NA column, so this chain goes through id 59 rather than
                ' id 57.
                pStrFrom = GetFrom(pTyp, 59, pStrFrom)
                strColumn = " LEFT JOIN TSM_NAG ON TSM_NAG.ID = T_NA.ID_TSM_NAG"
            Case 63, 64, 65, 66
                pStrFrom = GetFrom(pTyp, 57, pStrFrom)
                strColumn = " LEFT JOIN GEO_POSITION ON GEO_POSITION.ID =STEH_PROTOKOLL.ID_GEO_POSITION "
            Case 67, 68
                strColumn = " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = STEH_PROTOKOLL_KOPF.ID_AUFTRAG_KOPF "
            Case 85, 86
                strColumn = " LEFT JOIN T_FWJ ON T_FWJ.ID = STEH_PROTOKOLL_KOPF.ID_T_FWJ "
            Case 87, 88, 89
                strColumn = " LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = STEH_PROTOKOLL_KOPF.ID_T_QUASATOR "
            Case 90
                strColumn = " LEFT JOIN T_GEMARKUNG ON T_GEMARKUNG.ID = STEH_PROTOKOLL_KOPF.ID_T_GEMARKUNG "
            Case 91, 92
                ' TSM_HAG_FORD and TSM_HAG_FREE_1 are joined on T_HOLZART columns, so id 53's FROM
                ' part is requested first. Each of the two tables has its own join text and
                ' alias-free name.
                pStrFrom = GetFrom(pTyp, 53, pStrFrom)
                strColumn = " LEFT JOIN TSM_HAG_FORD  ON TSM_HAG_FORD.ID = T_HOLZART.ID_TSM_HAG_FORD "
            Case 93, 94
                pStrFrom = GetFrom(pTyp, 53, pStrFrom)
                strColumn = " LEFT JOIN TSM_HAG_FREE_1  ON TSM_HAG_FREE_1.ID = T_HOLZART.ID_TSM_HAG_FREE_1 "

            Case 96
                strColumn = " LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = STEH_PROTOKOLL_KOPF.ID_ACL_ORG "

            Case 98, 105, 106, 107
                strColumn = " LEFT JOIN OBRINO_KOPF On OBRINO_KOPF.ID =  STEH_PROTOKOLL_KOPF.ID_OBRINO_KOPF"
            Case 99, 100
                ' Ids 99 to 104 take the FROM part for id 98 first, so the OBRINO_KOPF join is
                ' present before the joins that refer to OBRINO_KOPF columns.
                pStrFrom = GetFrom(pTyp, 98, pStrFrom)
                strColumn = " LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN"
            Case 101, 102
                pStrFrom = GetFrom(pTyp, 98, pStrFrom)
                ' ADR is joined under the aliases OBRINO_ADR_ANSPP and ADR_EINSATZLEITER. These can
                ' coexist with each other and with the plain ADR join of ids 47 and 48.
                strColumn = " LEFT JOIN ADR OBRINO_ADR_ANSPP ON OBRINO_ADR_ANSPP.ID = OBRINO_KOPF.ID_ADR_ANSPP"
            Case 103, 104
                pStrFrom = GetFrom(pTyp, 98, pStrFrom)
                strColumn = " LEFT JOIN ADR ADR_EINSATZLEITER ON ADR_EINSATZLEITER.ID = OBRINO_KOPF.ID_ADR_EINSATZLEITER"
                ''-------------------------------------------------
        End Select

        ' When nothing is passed in, the FROM part starts from the base table name. For example,
        ' id 3 with an empty pStrFrom returns STEH_PROTOKOLL_KOPF followed by the ACL join.
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef

        If cIsLangByGeneral Then
            Return " FROM " & pStrFrom & IIf(InStr(pStrFrom, strColumn, CompareMethod.Binary) = 0, strColumn, "")
        Else
            ' The join is appended only if its exact text, compared case-sensitively, is not
            ' already in pStrFrom; an empty join adds nothing. Calling again for id 3 with the
            ' previous result returns that result unchanged. Every join text starts with a space,
            ' which keeps appended joins apart, and this path adds no FROM keyword.
            Return pStrFrom & IIf(InStr(pStrFrom, strColumn, CompareMethod.Binary) = 0, strColumn, "")
        End If
    End Function

End Class
End Namespace
