''' <summary>
''' Generator für das CIM-Modul.
''' Zeigt CIM-Header mit ACL, EVU-Bahnstationen, Grenzübergänge und verknüpfte Frachtbrief-Daten.
'''
''' CIM = Convention internationale du Transport Ferroviaire
''' Schnittstelle für den internationalen Schienengüterverkehr.
'''
''' Umfang:
'''   - Datenquellen: CIM_KOPF, Frachtbriefe verknüpft über CIM_STATUS.ID_FB_FRACHTBRIEFE
'''   - Spalten: CIM-Header ACL/Org/Datum/Ausstellung/Transportmittel/Bemerkung,
'''     letzter CIM-Status, Freidaten, zugewiesenes EVU, zugeordnete Bahnstationen,
'''     EUDR-Daten, Versand-/Empfangsbahnhof aus Frachtbriefdaten, Versandland
''' </summary>
Public Class C_Gen_CIM
  Inherits GenModule

  ''' <summary>
  ''' Shared and ReadOnly, so the localizer is called once when the type is first used, and every
  ''' instance sees the same collection; the arguments are passed through as they stand.
  ''' </summary>
  Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294,1295", "")
  ''' <summary>
  ''' Private, so instances come only from CreateGenerator, whose BuildAs lambda passes the module
  ''' name, base table and assembled column dictionary on to the GenModule base.
  ''' </summary>
  Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
    MyBase.New(pModuleType, pBaseTable, pColumns)
  End Sub

  ''' <summary>
  ''' Returns the same five ids for every node tag, since pNodeTag is not read: the header number,
  ''' issue date, transport means number, transport means short code and change date, in that order.
  ''' Each id must match a column added in CreateGenerator, so renumbering a column there changes or
  ''' drops a default without any error here.
  ''' </summary>
  Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
    Return New List(Of Integer) From {2, 10, 11, 12, 7}
  End Function

  ''' <summary>
  ''' Builds the base query for the selected ACL: a FROM part for selecting on the base table and a
  ''' WHERE part that limits rows by pId_ACL. pNodeTag is ignored, so every tree node gets the same
  ''' base query; the column joins are not part of this tuple.
  ''' </summary>
  Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (FromSql As String, WhereSql As String)

    ' BaseTable is the table handed to the builder in CreateGenerator, CIM_KOPF, and every column
    ' expression and join there is written against that name.
    Dim lFromSql As String = Me.GetFromSQL(enumGenResultType.enum_GenResultType_ForSelect, Me.BaseTable)
    Dim lWhereSql As String = C_SqlDataSource.GetWhereACL(Me.BaseTable, pId_ACL)

    Return (lFromSql, lWhereSql)

  End Function

  ''' <summary>
  ''' Factory-Methode: Erstellt eine vollständige C_Gen_CIM-Instanz mit allen Spaltendefinitionen.
  ''' </summary>
  Public Shared Function CreateGenerator() As C_Gen_CIM

    ' The module type CIM and base table CIM_KOPF end up in the private constructor via BuildAs;
    ' all expressions and joins below refer to CIM_KOPF by that exact name.
    Dim lBuilder As New ModuleBuilder("CIM", "CIM_KOPF")

    ' Caption groups shared by the columns below; the strings are localizer ids passed through as
    ' they stand, and the trailing comments name each group.
    Dim lGrUni_Kopf As StringsColumn = StringsColumn.Group("3632") 'Kopfdaten
    Dim lGrUni_Free As StringsColumn = StringsColumn.Group("3633") 'Freidaten
    Dim lGrUni_Partner As StringsColumn = StringsColumn.Group("3634") 'Gueterempfaenger
    Dim lGrUni_FB As StringsColumn = StringsColumn.Group("3635") 'FB
    Dim lGrUni_Last As StringsColumn = StringsColumn.Group("3713") 'AUftrag

    ' The derived table XML_HDS gives one row per CIM header, with all linked HAB_KOPF names, and
    ' separately their HAB dates, each joined into one comma-separated text. Every value is
    ' prefixed with '#!'. FOR XML PATH('') glues the rows into one string, Replace turns each '#!'
    ' into ', ', and STUFF drops the first two characters. For example, names A and B become
    ' '#!A#!B', then ', A, B', then 'A, B'. Dates use CONVERT style 104, day.month.year. The outer
    ' DISTINCT collapses the HAB rows of its left join, so the join to CIM_KOPF does not repeat a
    ' header per HAB.
    Dim lJoinXmlHds As String = "LEFT JOIN (SELECT DISTINCT DETAIL_XML.ID, " &
                                "(SELECT STUFF(Replace((SELECT DISTINCT '#!' + LTRIM(RTRIM(HAB_KOPF.NAME)) AS [text()] " &
                                "FROM CIM_KOPF LEFT JOIN HAB ON HAB.ID_CIM_KOPF = CIM_KOPF.ID LEFT JOIN HAB_KOPF ON HAB_KOPF.ID= HAB.ID_HAB_KOPF " &
                                "WHERE CIM_KOPF.ID = DETAIL_XML.ID FOR XML PATH('')),'#!',', '), 1, 2, '')) HAB_NAME, " &
                                "(SELECT STUFF(Replace((SELECT DISTINCT '#!' + LTRIM(RTRIM(convert(nvarchar(15), HAB_KOPF.DATUM_HAB,104))) AS [text()] " &
                                "FROM CIM_KOPF LEFT JOIN HAB ON HAB.ID_CIM_KOPF = CIM_KOPF.ID LEFT JOIN HAB_KOPF ON HAB_KOPF.ID= HAB.ID_HAB_KOPF " &
                                "WHERE CIM_KOPF.ID = DETAIL_XML.ID FOR XML PATH('')),'#!',', '), 1, 2, '')) DATUM_HAB " &
                                "FROM CIM_KOPF DETAIL_XML " &
                                "LEFT JOIN HAB ON DETAIL_XML.ID = HAB.ID_CIM_KOPF) XML_HDS " &
                                "ON XML_HDS.ID = CIM_KOPF.ID"

    ' Correlated per header row through CIM_EVU.ID_CIM_KOPF = CIM_KOPF.ID, this lists the
    ' border-crossing stations on the header's EVU details whose railway category has IST_INLAND =
    ' 1 and at least one T_KAT_ADRESS row. OUTER APPLY keeps headers with no match, giving NULLs,
    ' and returns one row per matching station, so a header with two such stations appears twice.
    ' Table names inside the subquery have their own scope and do not clash with the same-named
    ' joins of columns 80, 84, 90 and 91.
    Dim lOuterApplyInland As String = "OUTER APPLY (SELECT T_BAHN_STATION.KURZ BAHN_STATION_KURZ, " & _
                                      "T_BAHN_STATION.LANG BAHN_STATION_LANG, " & _
                                      "T_BAHN_STATION.NUMMER BAHN_STATION_NR " & _
                                      "FROM CIM_EVU_DETAIL " & _
                                      "LEFT JOIN T_BAHN_STATION ON T_BAHN_STATION.ID = CIM_EVU_DETAIL.ID_T_BAHN_STATION " & _
                                      "LEFT JOIN CIM_EVU ON CIM_EVU.ID = CIM_EVU_DETAIL.ID_CIM_EVU " & _
                                      "LEFT JOIN T_BAHN_KAT ON T_BAHN_KAT.ID = CIM_EVU.ID_T_BAHN_KAT " & _
                                      "INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID_T_BAHN_KAT = T_BAHN_KAT.ID " & _
                                        "AND T_BAHN_KAT.IST_INLAND = 1 " & _
                                      "WHERE T_BAHN_STATION.IST_GRENZUEBERGANG = 1 " & _
                                        "AND CIM_EVU.ID_CIM_KOPF = CIM_KOPF.ID) BAHN_KAT_INLAND"

    ' This is the same subquery as the Inland one, except that the category must have IST_AUSLAND
    ' = 1 and the alias is BAHN_KAT_AUSLAND. All three strings must keep the output names
    ' BAHN_STATION_KURZ, _LANG and _NR, because columns 100 to 108 read them.
    Dim lOuterApplyAusland As String = "OUTER APPLY (SELECT T_BAHN_STATION.KURZ BAHN_STATION_KURZ, " & _
                                       "T_BAHN_STATION.LANG BAHN_STATION_LANG, " & _
                                       "T_BAHN_STATION.NUMMER BAHN_STATION_NR " & _
                                       "FROM CIM_EVU_DETAIL " & _
                                       "LEFT JOIN T_BAHN_STATION ON T_BAHN_STATION.ID = CIM_EVU_DETAIL.ID_T_BAHN_STATION " & _
                                       "LEFT JOIN CIM_EVU ON CIM_EVU.ID = CIM_EVU_DETAIL.ID_CIM_EVU " & _
                                       "LEFT JOIN T_BAHN_KAT ON T_BAHN_KAT.ID = CIM_EVU.ID_T_BAHN_KAT " & _
                                       "INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID_T_BAHN_KAT = T_BAHN_KAT.ID " & _
                                        "AND T_BAHN_KAT.IST_AUSLAND = 1 " & _
                                       "WHERE T_BAHN_STATION.IST_GRENZUEBERGANG = 1 " & _
                                        "AND CIM_EVU.ID_CIM_KOPF = CIM_KOPF.ID) BAHN_KAT_AUSLAND"

    ' The third variant filters on IST_BINNEN = 1. A station whose category has more than one of
    ' the three flags set appears in each matching apply.
    Dim lOuterApplyBinnen As String = "OUTER APPLY (SELECT T_BAHN_STATION.KURZ BAHN_STATION_KURZ, " & _
                                      "T_BAHN_STATION.LANG BAHN_STATION_LANG, " & _
                                      "T_BAHN_STATION.NUMMER BAHN_STATION_NR " & _
                                      "FROM CIM_EVU_DETAIL " & _
                                      "LEFT JOIN T_BAHN_STATION ON T_BAHN_STATION.ID = CIM_EVU_DETAIL.ID_T_BAHN_STATION " & _
                                      "LEFT JOIN CIM_EVU ON CIM_EVU.ID = CIM_EVU_DETAIL.ID_CIM_EVU " & _
                                      "LEFT JOIN T_BAHN_KAT ON T_BAHN_KAT.ID = CIM_EVU.ID_T_BAHN_KAT " & _
                                        "INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID_T_BAHN_KAT = T_BAHN_KAT.ID " & _
                                        "AND T_BAHN_KAT.IST_BINNEN = 1 " & _
                                      "WHERE T_BAHN_STATION.IST_GRENZUEBERGANG = 1 " & _
                                        "AND CIM_EVU.ID_CIM_KOPF = CIM_KOPF.ID) BAHN_KAT_BINNEN"

    '--- Gruppe 1: Kopfdaten ---
    '    CIM_KOPF ID, ACL, Org-ACL, Datum, Ausstellungsdatum, Transportmittel-Nr, Bemerkung
    lBuilder.AddColumn(1, "CIM_KOPF.ID").WithCaption("ID").WithFormat("0x").WithCaptionGroup(lGrUni_Kopf).Build()
    lBuilder.AddColumn(2, "CIM_KOPF.NUMMER").WithLocStringIds({"3605"}).WithCaptionGroup(lGrUni_Kopf).Build()
    ' Joining ACL here lets column 4 reach ACL.LANG through DependsOn(3) instead of carrying its
    ' own join.
    lBuilder.AddColumn(3, "ACL.KURZ").WithLocStringIds({"90"}).WithCaptionGroup(lGrUni_Kopf).WithJoin("LEFT JOIN ACL ON ACL.ID = CIM_KOPF.ID_ACL").Build()
    lBuilder.AddColumn(4, "ACL.LANG").WithLocStringIds({"947"}).WithCaptionGroup(lGrUni_Kopf).DependsOn(3).Build()
    lBuilder.AddColumn(5, "CIM_KOPF.DATUM").WithLocStringIds({"62"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lGrUni_Kopf).Build()
    lBuilder.AddColumn(6, "USERS.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(lGrUni_Kopf).WithJoin("LEFT JOIN USERS ON USERS.ID = CIM_KOPF.ID_USERS").Build()
    lBuilder.AddColumn(7, "CIM_KOPF.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lGrUni_Kopf).Build()
    ' USERS is joined again under the alias USERS_AND for CIM_KOPF.ID_USERS_ANDERUNG, separate
    ' from the plain USERS alias of column 6. Columns 24, 29 and 31 follow the same pattern with
    ' their own aliases.
    lBuilder.AddColumn(8, "USERS_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(lGrUni_Kopf).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = CIM_KOPF.ID_USERS_ANDERUNG").Build()
    lBuilder.AddColumn(9, "ACL_ORG.KURZ").WithLocStringIds({"91"}).WithCaptionGroup(lGrUni_Kopf).WithJoin("LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = CIM_KOPF.ID_ACL_ORG").Build()
    lBuilder.AddColumn(10, "CIM_KOPF.DATUM_AUSSTELLUNG").WithLocStringIds({"3608"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lGrUni_Kopf).Build()
    lBuilder.AddColumn(11, "CIM_KOPF.TRANSPORTMITTEL_NR").WithLocStringIds({"3606"}).WithCaptionGroup(lGrUni_Kopf).Build()
    lBuilder.AddColumn(12, "T_TRANSPORTMITTEL.KURZ").WithLocStringIds({"2209"}).WithCaptionGroup(lGrUni_Kopf).WithJoin("LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = CIM_KOPF.ID_T_TRANSPORTMITTEL").Build()
    lBuilder.AddColumn(13, "T_TRANSPORTMITTEL.LANG").WithLocStringIds({"2209", "1071"}).WithCaptionGroup(lGrUni_Kopf).DependsOn(12).Build()
    lBuilder.AddColumn(14, "CIM_KOPF.BEMERKUNG").WithLocStringIds({"3607"}).WithCaptionGroup(lGrUni_Kopf).Build()
    lBuilder.AddColumn(15, "BEREITSMELDUNG.NUMMER").WithLocStringIds({"2191"}).WithCaptionGroup(lGrUni_Kopf).WithJoin("LEFT JOIN BEREITSMELDUNG ON BEREITSMELDUNG.ID = CIM_KOPF.ID_BEREITSMELDUNG").Build()
    lBuilder.AddColumn(16, "ANNAHMESCHEIN.NUMMER").WithLocStringIds({"2216"}).WithCaptionGroup(lGrUni_Kopf).WithJoin("LEFT JOIN ANNAHMESCHEIN ON ANNAHMESCHEIN.ID = CIM_KOPF.ID_ANNAHMESCHEIN").Build()
    lBuilder.AddColumn(17, "CIM_KOPF.GV_ID").WithLocStringIds({"3646"}).WithCaptionGroup(lGrUni_Kopf).Build()
    lBuilder.AddColumn(18, "CIM_KOPF.NHM_NR").WithLocStringIds({"3648"}).WithCaptionGroup(lGrUni_Kopf).Build()
    lBuilder.AddColumn(19, "CIM_KOPF.VERSAND_NR").WithLocStringIds({"3647"}).WithCaptionGroup(lGrUni_Kopf).Build()
    lBuilder.AddColumn(20, "VERTRAG_KOPF.NUMMER").WithLocStringIds({"2194"}).WithCaptionGroup(lGrUni_Kopf).WithJoin("LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = CIM_KOPF.ID_VERTRAG_KOPF").Build()
    ' Reads the comma-joined HAB names from XML_HDS; column 27 reads DATUM_HAB from the same
    ' derived table by depending on this column.
    lBuilder.AddColumn(21, "XML_HDS.HAB_NAME").WithLocStringIds({"432"}).WithCaptionGroup(lGrUni_Kopf).WithJoin(lJoinXmlHds).Build()
    ' The expression is computed SQL rather than a stored column: the ISO week, 1 to 53, of the
    ' issue date, formatted as a whole number. Dates in the first days of January can report week
    ' 52 or 53 of the previous year, and a NULL issue date gives NULL.
    lBuilder.AddColumn(22, "datepart(iso_week, CIM_KOPF.DATUM_AUSSTELLUNG)").WithLocStringIds({"3608", "4425"}).WithFormat("0").WithCaptionGroup(lGrUni_Kopf).Build()
    lBuilder.AddColumn(23, "CIM_KOPF.DATUM_FREIGABE").WithLocStringIds({"3020"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lGrUni_Kopf).Build()
    lBuilder.AddColumn(24, "USERS_FREIGABE.KURZ").WithLocStringIds({"2244"}).WithCaptionGroup(lGrUni_Kopf).WithJoin("LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = CIM_KOPF.ID_USERS_FREIGABE").Build()
    ' Depends on column 12 because its join reads T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR, an
    ' alias that only column 12's join introduces. Column 26 in turn reuses this group join.
    lBuilder.AddColumn(25, "T_TRANSPORTMITTEL_GR.KURZ").WithLocStringIds({"4816"}).WithCaptionGroup(lGrUni_Kopf).DependsOn(12).WithJoin("LEFT JOIN T_TRANSPORTMITTEL_GR ON T_TRANSPORTMITTEL_GR.ID = T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR").Build()
    lBuilder.AddColumn(26, "T_TRANSPORTMITTEL_GR.LANG").WithLocStringIds({"4817"}).WithCaptionGroup(lGrUni_Kopf).DependsOn(25).Build()
    lBuilder.AddColumn(27, "XML_HDS.DATUM_HAB").WithLocStringIds({"434"}).WithCaptionGroup(lGrUni_Kopf).DependsOn(21).Build()
    lBuilder.AddColumn(28, "CIM_KOPF.DATUM_STORNO").WithLocStringIds({"2631"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lGrUni_Kopf).Build()
    lBuilder.AddColumn(29, "USERS_STORNO.KURZ").WithLocStringIds({"2630"}).WithCaptionGroup(lGrUni_Kopf).WithJoin("LEFT JOIN USERS USERS_STORNO ON USERS_STORNO.ID = CIM_KOPF.ID_USERS_STORNO").Build()
    lBuilder.AddColumn(30, "CIM_KOPF.DATUM_ABGESCHLOSSEN").WithLocStringIds({"2669"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lGrUni_Kopf).Build()
    lBuilder.AddColumn(31, "USERS_ABGESCHLOSSEN.KURZ").WithLocStringIds({"2246"}).WithCaptionGroup(lGrUni_Kopf).WithJoin("LEFT JOIN USERS USERS_ABGESCHLOSSEN ON USERS_ABGESCHLOSSEN.ID = CIM_KOPF.ID_USERS_ABGESCHLOSSEN").Build()

    '--- Gruppe letzter CIM-Status ---
    '    CIM_STATUS, T_CIM_STATUS
    lBuilder.AddColumn(35, "").WithJoin("LEFT JOIN CIM_STATUS CIM_STATUS_LAST ON CIM_STATUS_LAST.ID_CIM_KOPF = CIM_KOPF.ID AND CIM_STATUS_LAST.ID = (SELECT MAX(CIM_STATUS.ID) FROM CIM_STATUS WHERE CIM_STATUS.ID_CIM_KOPF = CIM_KOPF.ID)").Build()
    ' Column 35 above has an empty expression and no caption and only carries a join. That join
    ' picks the header's status row with the highest CIM_STATUS.ID: with status ids 7, 12 and 9
    ' for one header, the row with id 12 is used. Headers without any status keep their row with
    ' NULLs. This column depends on 35 because its join reads CIM_STATUS_LAST.
    lBuilder.AddColumn(36, "T_CIM_STATUS_LAST.NUMMER").WithLocStringIds({"5122"}).WithCaptionGroup(lGrUni_Kopf).DependsOn(35).WithJoin("LEFT JOIN T_CIM_STATUS T_CIM_STATUS_LAST ON T_CIM_STATUS_LAST.ID = CIM_STATUS_LAST.ID_T_CIM_STATUS").Build()
    lBuilder.AddColumn(37, "T_CIM_STATUS_LAST.LANG").WithLocStringIds({"5123"}).WithCaptionGroup(lGrUni_Kopf).DependsOn(36).Build()
    lBuilder.AddColumn(38, "T_CIM_STATUS_LAST.KURZ").WithLocStringIds({"5124"}).WithCaptionGroup(lGrUni_Kopf).DependsOn(36).Build()

    '--- Gruppe 2: Freidaten ---
    '    CIM_KOPF_FREE Freidaten
    lBuilder.AddColumn(40, "CIM_KOPF_FREE.FREIDATUM1").WithLocStringIds({"3622"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lGrUni_Free).WithJoin("LEFT JOIN CIM_KOPF_FREE ON CIM_KOPF_FREE.ID_CIM_KOPF = CIM_KOPF.ID").Build()
    ' Column 40 carries the LEFT JOIN to CIM_KOPF_FREE, so this and every other free-data column
    ' depends on 40 for that alias. A header with no free-data row shows NULL in all of them.
    lBuilder.AddColumn(41, "CIM_KOPF_FREE.FREIDATUM2").WithLocStringIds({"3623"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(42, "CIM_KOPF_FREE.FREIDATUM3").WithLocStringIds({"3624"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(43, "CIM_KOPF_FREE.FREIDATUM4").WithLocStringIds({"3625"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(44, "CIM_KOPF_FREE.FREIDATUM5").WithLocStringIds({"3626"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(45, "CIM_KOPF_FREE.FREITEXT1").WithLocStringIds({"3612"}).WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(46, "CIM_KOPF_FREE.FREITEXT2").WithLocStringIds({"3613"}).WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(47, "CIM_KOPF_FREE.FREITEXT3").WithLocStringIds({"3614"}).WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(48, "CIM_KOPF_FREE.FREITEXT4").WithLocStringIds({"3615"}).WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(49, "CIM_KOPF_FREE.FREITEXT5").WithLocStringIds({"3616"}).WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(50, "CIM_KOPF_FREE.FREINUM1").WithLocStringIds({"3617"}).WithFormat("0.00").WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(51, "CIM_KOPF_FREE.FREINUM2").WithLocStringIds({"3618"}).WithFormat("0.00").WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(52, "CIM_KOPF_FREE.FREINUM3").WithLocStringIds({"3619"}).WithFormat("0.00").WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(53, "CIM_KOPF_FREE.FREINUM4").WithLocStringIds({"3620"}).WithFormat("0.00").WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    lBuilder.AddColumn(54, "CIM_KOPF_FREE.FREINUM5").WithLocStringIds({"3621"}).WithFormat("0.00").WithCaptionGroup(lGrUni_Free).DependsOn(40).Build()
    ' T_RELTABLE is joined five times under the aliases CIM_T_RELTABLE1 to 5, one for each
    ' CIM_KOPF_FREE.ID_T_RELTABLEn. The KURZ column of each carries the join, and its LANG and
    ' BESCHREIBUNG columns depend on it.
    lBuilder.AddColumn(56, "CIM_T_RELTABLE1.KURZ").WithLocStringIds({"3627", "1070"}).WithCaptionGroup(lGrUni_Free).DependsOn(40).WithJoin("LEFT JOIN T_RELTABLE CIM_T_RELTABLE1 ON CIM_T_RELTABLE1.ID = CIM_KOPF_FREE.ID_T_RELTABLE1").Build()
    lBuilder.AddColumn(57, "CIM_T_RELTABLE1.LANG").WithLocStringIds({"3627", "1071"}).WithCaptionGroup(lGrUni_Free).DependsOn(56).Build()
    lBuilder.AddColumn(58, "CIM_T_RELTABLE1.BESCHREIBUNG").WithLocStringIds({"3627", "2768"}).WithCaptionGroup(lGrUni_Free).DependsOn(56).Build()
    lBuilder.AddColumn(59, "CIM_T_RELTABLE2.KURZ").WithLocStringIds({"3628", "1070"}).WithCaptionGroup(lGrUni_Free).DependsOn(40).WithJoin("LEFT JOIN T_RELTABLE CIM_T_RELTABLE2 ON CIM_T_RELTABLE2.ID = CIM_KOPF_FREE.ID_T_RELTABLE2").Build()
    lBuilder.AddColumn(60, "CIM_T_RELTABLE2.LANG").WithLocStringIds({"3628", "1071"}).WithCaptionGroup(lGrUni_Free).DependsOn(59).Build()
    lBuilder.AddColumn(61, "CIM_T_RELTABLE2.BESCHREIBUNG").WithLocStringIds({"3628", "2768"}).WithCaptionGroup(lGrUni_Free).DependsOn(59).Build()
    lBuilder.AddColumn(62, "CIM_T_RELTABLE3.KURZ").WithLocStringIds({"3629", "1070"}).WithCaptionGroup(lGrUni_Free).DependsOn(40).WithJoin("LEFT JOIN T_RELTABLE CIM_T_RELTABLE3 ON CIM_T_RELTABLE3.ID = CIM_KOPF_FREE.ID_T_RELTABLE3").Build()
    lBuilder.AddColumn(63, "CIM_T_RELTABLE3.LANG").WithLocStringIds({"3629", "1071"}).WithCaptionGroup(lGrUni_Free).DependsOn(62).Build()
    lBuilder.AddColumn(64, "CIM_T_RELTABLE3.BESCHREIBUNG").WithLocStringIds({"3629", "2768"}).WithCaptionGroup(lGrUni_Free).DependsOn(62).Build()
    lBuilder.AddColumn(65, "CIM_T_RELTABLE4.KURZ").WithLocStringIds({"3630", "1070"}).WithCaptionGroup(lGrUni_Free).DependsOn(40).WithJoin("LEFT JOIN T_RELTABLE CIM_T_RELTABLE4 ON CIM_T_RELTABLE4.ID = CIM_KOPF_FREE.ID_T_RELTABLE4").Build()
    lBuilder.AddColumn(66, "CIM_T_RELTABLE4.LANG").WithLocStringIds({"3630", "1071"}).WithCaptionGroup(lGrUni_Free).DependsOn(65).Build()
    lBuilder.AddColumn(67, "CIM_T_RELTABLE4.BESCHREIBUNG").WithLocStringIds({"3630", "2768"}).WithCaptionGroup(lGrUni_Free).DependsOn(65).Build()
    lBuilder.AddColumn(68, "CIM_T_RELTABLE5.KURZ").WithLocStringIds({"3631", "1070"}).WithCaptionGroup(lGrUni_Free).DependsOn(40).WithJoin("LEFT JOIN T_RELTABLE CIM_T_RELTABLE5 ON CIM_T_RELTABLE5.ID = CIM_KOPF_FREE.ID_T_RELTABLE5").Build()
    lBuilder.AddColumn(69, "CIM_T_RELTABLE5.LANG").WithLocStringIds({"3631", "1071"}).WithCaptionGroup(lGrUni_Free).DependsOn(68).Build()
    lBuilder.AddColumn(70, "CIM_T_RELTABLE5.BESCHREIBUNG").WithLocStringIds({"3631", "2768"}).WithCaptionGroup(lGrUni_Free).DependsOn(68).Build()

    '--- Gruppe 3: EVU ---
    '    CIM_EVU, VERTRAG_KOPF, T_BAHN_KAT
    lBuilder.AddColumn(80, "").WithJoin("LEFT JOIN CIM_EVU ON CIM_EVU.ID_CIM_KOPF = CIM_KOPF.ID").Build()
    ' Column 80 carries the LEFT JOIN to CIM_EVU. A header matches one CIM_EVU row per row with
    ' its ID_CIM_KOPF, so EVU columns can return the header once per EVU. Station columns multiply
    ' that again per CIM_EVU_DETAIL row.
    lBuilder.AddColumn(81, "VERTRAG_KOPF_EVU.NUMMER").WithLocStringIds({"602"}).WithCaptionGroup(lGrUni_Partner).DependsOn(80).WithJoin("LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_EVU ON VERTRAG_KOPF_EVU.ID = CIM_EVU.ID_VERTRAG_KOPF").Build()
    lBuilder.AddColumn(82, "CIM_EVU.PREIS_SUM").WithLocStringIds({"3609"}).WithFormat("0.00").WithCaptionGroup(lGrUni_Partner).DependsOn(80).Build()
    lBuilder.AddColumn(83, "CIM_EVU.KM_SUM").WithLocStringIds({"3610"}).WithFormat("0").WithCaptionGroup(lGrUni_Partner).DependsOn(80).Build()
    ' Joins the EVU's railway category under the plain name T_BAHN_KAT. The border-station applies
    ' use the same name only inside their own subqueries.
    lBuilder.AddColumn(84, "T_BAHN_KAT.LANG").WithLocStringIds({"3585"}).WithCaptionGroup(lGrUni_Partner).DependsOn(80).WithJoin("LEFT JOIN T_BAHN_KAT ON T_BAHN_KAT.ID = CIM_EVU.ID_T_BAHN_KAT").Build()
    ' Gives one result row per T_KAT_ADRESS row of the category; a category with none leaves both
    ' address columns NULL.
    lBuilder.AddColumn(85, "T_KAT_ADRESS.KURZ").WithLocStringIds({"4782", "1070"}).WithCaptionGroup(lGrUni_Partner).DependsOn(84).WithJoin("LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID_T_BAHN_KAT = T_BAHN_KAT.ID").Build()
    lBuilder.AddColumn(86, "T_KAT_ADRESS.LANG").WithLocStringIds({"4782"}).WithCaptionGroup(lGrUni_Partner).DependsOn(85).Build()

    '--- Gruppe 4: Bahnstationen ---
    '   CIM_EVU_DETAIL, T_BAHN_STATION
    lBuilder.AddColumn(90, "").DependsOn(80).WithJoin("LEFT JOIN CIM_EVU_DETAIL ON CIM_EVU_DETAIL.ID_CIM_EVU = CIM_EVU.ID").Build()
    ' Column 90 carries the CIM_EVU_DETAIL join and depends on 80 because it reads CIM_EVU.ID.
    ' This station join then depends on 90, giving the chain 91, 90, 80.
    lBuilder.AddColumn(91, "T_BAHN_STATION.NUMMER").WithLocStringIds({"3592", "721"}).WithCaptionGroup(lGrUni_FB).DependsOn(90).WithJoin("LEFT JOIN T_BAHN_STATION ON T_BAHN_STATION.ID = CIM_EVU_DETAIL.ID_T_BAHN_STATION").Build()
    lBuilder.AddColumn(92, "T_BAHN_STATION.LANG").WithLocStringIds({"3592"}).WithCaptionGroup(lGrUni_FB).DependsOn(91).Build()
    lBuilder.AddColumn(93, "CIM_EVU_DETAIL.KM").WithLocStringIds({"3611"}).WithFormat("0").WithCaptionGroup(lGrUni_FB).DependsOn(90).Build()
    ' Shows the raw flag value; the three applies behind columns 100, 103 and 106 keep only
    ' stations where this flag is 1.
    lBuilder.AddColumn(94, "T_BAHN_STATION.IST_GRENZUEBERGANG").WithLocStringIds({"3593"}).WithCaptionGroup(lGrUni_FB).DependsOn(91).Build()
    ' No DependsOn is needed because the apply string is self-contained and correlates on CIM_KOPF
    ' directly, without the CIM_EVU joins of columns 80 and 90. Columns 101 and 102 reuse it.
    lBuilder.AddColumn(100, "BAHN_KAT_INLAND.BAHN_STATION_KURZ").WithLocStringIds({"4779"}).WithCaptionGroup(lGrUni_FB).WithJoin(lOuterApplyInland).Build()
    lBuilder.AddColumn(101, "BAHN_KAT_INLAND.BAHN_STATION_LANG").WithLocStringIds({"4780"}).WithCaptionGroup(lGrUni_FB).DependsOn(100).Build()
    lBuilder.AddColumn(102, "BAHN_KAT_INLAND.BAHN_STATION_NR").WithLocStringIds({"4781"}).WithCaptionGroup(lGrUni_FB).DependsOn(100).Build()
    lBuilder.AddColumn(103, "BAHN_KAT_AUSLAND.BAHN_STATION_KURZ").WithLocStringIds({"4779"}).WithCaptionGroup(lGrUni_FB).WithJoin(lOuterApplyAusland).Build()
    lBuilder.AddColumn(104, "BAHN_KAT_AUSLAND.BAHN_STATION_LANG").WithLocStringIds({"4780"}).WithCaptionGroup(lGrUni_FB).DependsOn(103).Build()
    lBuilder.AddColumn(105, "BAHN_KAT_AUSLAND.BAHN_STATION_NR").WithLocStringIds({"4781"}).WithCaptionGroup(lGrUni_FB).DependsOn(103).Build()
    lBuilder.AddColumn(106, "BAHN_KAT_BINNEN.BAHN_STATION_KURZ").WithLocStringIds({"4779"}).WithCaptionGroup(lGrUni_FB).WithJoin(lOuterApplyBinnen).Build()
    lBuilder.AddColumn(107, "BAHN_KAT_BINNEN.BAHN_STATION_LANG").WithLocStringIds({"4780"}).WithCaptionGroup(lGrUni_FB).DependsOn(106).Build()
    lBuilder.AddColumn(108, "BAHN_KAT_BINNEN.BAHN_STATION_NR").WithLocStringIds({"4781"}).WithCaptionGroup(lGrUni_FB).DependsOn(106).Build()

    '--- EUDR KOPF: EUDR-KOPF und Inhalte ---
    lBuilder.AddColumn(180, "").WithJoin("LEFT JOIN CIM_KOPF_EUDR_KOPF ON CIM_KOPF_EUDR_KOPF.ID_CIM_KOPF = CIM_KOPF.ID").Build()
    ' Columns 180 and 181 are join-only steps. 180 links the header to its CIM_KOPF_EUDR_KOPF
    ' rows, and 181 reaches EUDR_KOPF through that alias. The displayed columns 182 to 184 depend
    ' on 181 and use the shared EUDR caption group from C_Gen_Groups.
    lBuilder.AddColumn(181, "").WithJoin("LEFT JOIN EUDR_KOPF ON EUDR_KOPF.ID = CIM_KOPF_EUDR_KOPF.ID_EUDR_KOPF").DependsOn(180).Build()
    lBuilder.AddColumn(182, "EUDR_KOPF.REFERENZNUMMER").WithLocStringIds({"4599"}).WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(181).Build()
    lBuilder.AddColumn(183, "EUDR_KOPF.VERIFIZIERUNGSNUMMER").WithLocStringIds({"4600"}).WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(181).Build()
    lBuilder.AddColumn(184, "EUDR_KOPF.NAME").WithLocStringIds({"4605"}).WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(181).Build()

    '----------------------------------------------------
    '--- Gruppe 6: FB Frachtbriefe ---
    '    FB_frachtbriefe, FB_empfangsbhf, FB_versandbhf, T_BAHN_STATION Versand, T_NATIONEN Versand
    lBuilder.AddColumn(200, "").DependsOn(35).WithJoin("LEFT JOIN FB_frachtbriefe ON FB_frachtbriefe.ID = CIM_STATUS_LAST.ID_FB_FRACHTBRIEFE").Build()
    ' Column 200 joins the freight letter named by the last status row and therefore depends on
    ' column 35. A freight letter referenced only by an earlier status row is not reached. Its own
    ' columns, such as this file name, depend on 200.
    lBuilder.AddColumn(201, "FB_frachtbriefe.original_filename").WithLocStringIds({"3714"}).WithCaptionGroup(lGrUni_Last).DependsOn(200).Build()
    ' The receiving station comes from the freight letter's own FB_empfangsbhf rows, joined by
    ' ID_FB_frachtbriefe, with one result row per such entry; column 203 does the same with
    ' FB_versandbhf.
    lBuilder.AddColumn(202, "FB_empfangsbhf.bhfname").WithLocStringIds({"3715"}).WithCaptionGroup(lGrUni_Last).DependsOn(200).WithJoin("LEFT JOIN FB_empfangsbhf ON FB_empfangsbhf.ID_FB_frachtbriefe = FB_frachtbriefe.ID").Build()
    lBuilder.AddColumn(203, "FB_versandbhf.bhfname").WithLocStringIds({"3716"}).WithCaptionGroup(lGrUni_Last).DependsOn(200).WithJoin("LEFT JOIN FB_versandbhf ON FB_versandbhf.ID_FB_frachtbriefe = FB_frachtbriefe.ID").Build()
    ' The nation is at the end of a chain. 204 needs T_BAHN_STATION_VERSAND from 206, which needs
    ' T_BAHN_VERSAND_ID from 205, which needs FB_versandbhf from 203, which needs 200 and so 35.
    ' All these joins lie behind this one column.
    lBuilder.AddColumn(204, "T_BAHN_STATION_VERSAND_NATIONEN.KURZ_NATIO").WithLocStringIds({"3717"}).WithCaptionGroup(lGrUni_Last).DependsOn(206).WithJoin("LEFT JOIN T_NATIONEN T_BAHN_STATION_VERSAND_NATIONEN ON T_BAHN_STATION_VERSAND_NATIONEN.ID = T_BAHN_STATION_VERSAND.ID_T_NATIONEN").Build()
    ' Matches the freight letter's dispatch number bhfnr against T_BAHN_STATION.NUMMER, but only
    ' among stations that appear in this header's CIM_EVU_DETAIL rows. With no such station the
    ' apply yields NULL, and columns 204, 206 and 207 stay empty; several matching detail rows
    ' give several rows. The short aliases TBS, CE and CED keep it apart from the outer CIM_EVU
    ' joins.
    lBuilder.AddColumn(205, "").DependsOn(203).WithJoin("OUTER APPLY (SELECT TBS.ID FROM T_BAHN_STATION TBS LEFT JOIN CIM_EVU CE ON CE.ID_CIM_KOPF = CIM_KOPF.ID LEFT JOIN CIM_EVU_DETAIL CED ON CED.ID_CIM_EVU = CE.ID WHERE TBS.NUMMER = FB_versandbhf.bhfnr AND TBS.ID = CED.ID_T_BAHN_STATION) T_BAHN_VERSAND_ID").Build()
    ' Joins the matched station under its own alias so that it does not collide with
    ' T_BAHN_STATION from column 91.
    lBuilder.AddColumn(206, "T_BAHN_STATION_VERSAND.NUMMER").WithLocStringIds({"3824", "721"}).WithCaptionGroup(lGrUni_Last).DependsOn(205).WithJoin("LEFT JOIN T_BAHN_STATION T_BAHN_STATION_VERSAND ON T_BAHN_STATION_VERSAND.ID = T_BAHN_VERSAND_ID.ID").Build()
    lBuilder.AddColumn(207, "T_BAHN_STATION_VERSAND.LANG").WithLocStringIds({"3824"}).WithCaptionGroup(lGrUni_Last).DependsOn(206).Build()

    ' BuildAs hands the module name, base table and collected columns to the factory lambda, which
    ' is the only caller of the private constructor.
    Return lBuilder.BuildAs(Function(name, table, cols) New C_Gen_CIM(name, table, cols))
  End Function

  ''' <summary>
  ''' Describes the preview layout as sections, each listing column ids from CreateGenerator in
  ''' display order. pNodeTag is not read, so the layout is the same for every node.
  ''' </summary>
  Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As JaldeRio.GenDataPreview.PreviewConfig
    Dim lConfig As New JaldeRio.GenDataPreview.PreviewConfig With {
        .ModuleType = Me.ModuleType
    }
    ' Header field section: CIM_KOPF.NUMMER, DATUM_AUSSTELLUNG and TRANSPORTMITTEL_NR, the
    ' T_TRANSPORTMITTEL short code, and the BEREITSMELDUNG, ANNAHMESCHEIN and VERTRAG_KOPF
    ' numbers.
    lConfig.Sections.Add(New JaldeRio.GenDataPreview.PreviewSection With {
        .SectionType = JaldeRio.GenDataPreview.PreviewSectionType.Field,
        .Title = "Kopfdaten",
        .TitleLocId = 3696,
        .ColumnIds = New List(Of Integer) From {2, 10, 11, 12, 15, 16, 20}
    })
    ' Lists every free date, text and number, but only the KURZ column of each of the five
    ' T_RELTABLE lookups; all these ids sit behind the CIM_KOPF_FREE join of column 40.
    lConfig.Sections.Add(New JaldeRio.GenDataPreview.PreviewSection With {
        .SectionType = JaldeRio.GenDataPreview.PreviewSectionType.Field,
        .Title = "Freidaten",
        .TitleLocId = 0,
        .ColumnIds = New List(Of Integer) From {40, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54, 56, 59, 62, 65, 68}
    })
    ' Shows only the receiving and dispatch station names, both reached through the last status
    ' row of column 35 via column 200.
    lConfig.Sections.Add(New JaldeRio.GenDataPreview.PreviewSection With {
        .SectionType = JaldeRio.GenDataPreview.PreviewSectionType.Field,
        .Title = "frachtbriefe",
        .TitleLocId = 3653,
        .ColumnIds = New List(Of Integer) From {202, 203}
    })
    ' All four card columns sit behind the CIM_EVU join of column 80, and 86 also behind the
    ' category and address joins of 84 and 85.
    lConfig.Sections.Add(New JaldeRio.GenDataPreview.PreviewSection With {
        .SectionType = JaldeRio.GenDataPreview.PreviewSectionType.Card,
        .Title = "EVU",
        .TitleLocId = 3654,
        .ColumnIds = New List(Of Integer) From {81, 86, 82, 83}  'Vertrags-Nr, Bez, Preis, KM
    })
    Return lConfig
  End Function
End Class
