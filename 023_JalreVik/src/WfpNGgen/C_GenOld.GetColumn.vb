' Maps a report type name and a numeric column id to the SQL expression for that column, and
' passes back a display format through a by-reference string. Most type names are handed on to
' GenGetColumn (or C_Gen_Rech.GetColumn for RECH); a few small lists of file, table and
' object-type columns are mapped directly here. The raw expression is then adjusted for its
' context: dropped from GROUP BY where needed, stripped of SUM for per-row output, or wrapped in
' an aggregate or replaced by a ready-made aggregate CASE expression. The aggregate name comes
' from strSumGanzAusdruck, which starts empty and can only be filled by the delegated calls.
Imports LanreTo

Namespace WfpNGgen
Partial Public Class C_GenOld


#Region "SQL"
    ''' <summary>
    ''' Returns the SQL expression, or an empty string when the type or id has no mapping (for
    ''' example FREIOBJEKTE, an unknown type, or REPORT_ADDONS with id 2). pAgregate selects the
    ''' aggregate output path and pInGroupBy asks for the GROUP BY form, which is often empty.
    ''' </summary>
    Public Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean, ByVal pInGroupBy As Boolean, ByRef pstrFormatByRef As String) As String
        Dim strColumn As String = ""
        Dim strSumGanzAusdruck As String = ""
        ' Cleared first so a format from an earlier call never carries over; direct mappings
        ' without a format leave it empty.
        pstrFormatByRef = ""

        ' Type names are compared in upper case, so "hab" and "HAB" take the same branch; the
        ' later HAB and RECH checks use UCase for the same reason.
        Select Case UCase(pTyp)
            Case "LAGER"
                ' Delegated branches pass pstrFormatByRef and strSumGanzAusdruck on, so the format
                ' and any aggregate name come from the helper rather than from this method.
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "HOLZLAGER"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "SOLLSTUNDEN"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "FORD"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "LOSVO"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "REPORT_ADDONS"
                ' Ids not listed here, such as 2, leave the column empty.
                Select Case pId
                    Case 1
                        strColumn = "CUSTOM_RIBBON_ADDONS.ID" : pstrFormatByRef = "0"
                    Case 3
                        strColumn = "STRINGS.STRING_FIX_DE"
                    Case 4
                        strColumn = "CUSTOM_RIBBON_ADDONS.TEXT"
                    Case 5
                        strColumn = "dbo.f_wfp_GetFileName(CUSTOM_RIBBON_ADDONS.COMMAND)"
                    Case 6
                        strColumn = "CUSTOM_RIBBON_ADDONS.COMMAND"
                End Select

            Case "BER_MEL"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "ANLIEFERUNG"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "TRANS_AUF"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "LIEFERSCHEIN"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "ANNAHMESCHEIN"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "CIM"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "KLR"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "KK"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "BM"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "PLAN_FBW"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "PLAN_OBRINO"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "EUDR"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "VERSAND_MAIL"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)


            ' All these table list types use the same alias T, so one id map serves every one of
            ' them.
            Case "TBL", "SP_TBL", "TBL_ELD", "TBL_KLR", "STEH_TBL", "TBL_FOERDER", "TBL_FBW", "TBL_OBRINO"
                Select Case pId
                    Case 1
                        strColumn = "T.ID" : pstrFormatByRef = "0"
                    Case 2
                        strColumn = "T.NAME"
                    Case 3
                        strColumn = "T.AUSWAHL" : pstrFormatByRef = "0"
                End Select

            ' All import file list types read the same FILES columns; size gets an integer format
            ' and the date a day-month-year hour:minute pattern.
            Case "STEHIMPAPR", "IMPELDAT", "IMPORTFHP", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTCIM", "IMPORTVERTRAG"
                Select Case pId
                    Case 1
                        strColumn = "FILES.ID"
                    Case 2
                        strColumn = "FILES.NAME"
                    Case 3
                        strColumn = "FILES.ERW"
                    Case 4
                        strColumn = "FILES.GROSSE" : pstrFormatByRef = "0"
                    Case 5
                        strColumn = "FILES.DATUM" : pstrFormatByRef = "dd.MM.yyyy HH:mm"
                End Select

            Case "AUFTRAG"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "BELEG"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "WAREN"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "ZEIT"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "MASCHINENBUCH"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)


            ' No columns are mapped for this type, so every id returns an empty string.
            Case "FREIOBJEKTE"

            Case "OBJEKTTYPEN"
                ' Ids 1 to 9 and 20 read the object table and its user and access joins, while 10
                ' to 19 read per-field data from GEO_TYP_OBJECT_FIELD.
                Select Case pId
                    Case 1
                        strColumn = "GEO_TYP_OBJECT_TABLE.ID" : pstrFormatByRef = "0"
                    Case 2
                        strColumn = "GEO_TYP_OBJECT_TABLE.TABLE_NAME_LOGIC"
                    Case 3
                        strColumn = "GEO_TYP_OBJECT_TABLE.TABLE_NAME_PHYSICAL"

                    Case 4
                        strColumn = "ACL.LANG"
                    Case 5
                        strColumn = "USERS.KURZ"
                    Case 6
                        strColumn = "USERS_AND.KURZ"
                    Case 7
                        strColumn = "GEO_TYP_OBJECT_TABLE.DATUM" : pstrFormatByRef = "dd.MM.yyyy"
                    Case 8
                        strColumn = "GEO_TYP_OBJECT_TABLE.DATUM_ANDERUNG" : pstrFormatByRef = "dd.MM.yyyy"
                    Case 9
                        strColumn = "GEO_TYP_OBJECT_TABLE.BEMERKUNG"

                    Case 10
                        strColumn = "GEO_TYP_OBJECT_FIELD.FIELD_NAME_LOGIC"
                    Case 11
                        strColumn = "GEO_TYP_OBJECT_FIELD.FIELD_NAME_PHYSICAL"
                    Case 12
                        strColumn = "GEO_TYP_OBJECT_FIELD.DATA_TYPE"
                    Case 13
                        strColumn = "GEO_TYP_OBJECT_FIELD.PFLICHT"
                    Case 14
                        strColumn = "GEO_TYP_OBJECT_FIELD.LDNR"
                    Case 15
                        strColumn = "GEO_TYP_OBJECT_FIELD.IST_SYSTEM"
                    Case 16
                        strColumn = "GEO_TYP_OBJECT_FIELD.BEMERKUNG"
                    Case 17
                        strColumn = "GEO_TYP_OBJECT_FIELD.IST_FK"
                    Case 18
                        strColumn = "GEO_TYP_OBJECT_FIELD.FK_TYP_T_GEO_TYP_RELTABLE"
                    Case 19
                        strColumn = "GEO_TYP_OBJECT_FIELD.FK_NAME_T_GEO_TYP_RELTABLE"

                    Case 20
                        strColumn = "GEO_TYP_OBJECT_TABLE.LDNR"
                End Select


            Case "STEH"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "VERTRAG"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "ANGEBOT"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "RECH"
                ' RECH is the only type routed to C_Gen_Rech instead of GenGetColumn.
                strColumn = C_Gen_Rech.GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "HAB"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "ADR"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "USERS"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
            Case "WPV_KOPF"
                strColumn = GenGetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, strSumGanzAusdruck)
        End Select

        ' A NULL literal is dropped from GROUP BY, where it would add nothing, but is kept in the
        ' select list so the column still exists.
        If pInGroupBy And strColumn = "NULL" Then
            strColumn = ""
        ElseIf Not pInGroupBy And strColumn = "NULL" Then
            strColumn = "NULL"
        ElseIf Not pAgregate Then

            ' Per-row (non-aggregate) path: some delegated expressions contain SUM, and it has to
            ' be stripped here because a plain select column may not aggregate.
            Select Case pId
                Case 234
                    If UCase(pTyp) = "HAB" Then
                        If pInGroupBy Then
                            strColumn = ""
                        End If
                    End If

                ' In GROUP BY this HAB column is dropped; otherwise the average form is turned
                ' into a row value, e.g. "SUM(X)/COUNT(HAB.ID)" becomes "(X)".
                Case 259
                    If UCase(pTyp) = "HAB" Then
                        If pInGroupBy Then
                            strColumn = ""
                        Else
                            strColumn = strColumn.Replace("SUM(", "(").Replace("/COUNT(HAB.ID)", "")
                        End If
                    End If

                ' Address category fields repeat in blocks of alAdrKat_FieldCount ids from
                ' alHAB_ColumnID on; the offset tests pick a field by its position in any block,
                ' e.g. pId = alHAB_ColumnID + 6 + 2*alAdrKat_FieldCount matches the first test.
                ' Those name and address fields lose their SUM wrapper.
                Case alHAB_ColumnID To 299999
                    If (pId - alHAB_ColumnID - 6) Mod alAdrKat_FieldCount = 0 Then
                        'Vorname Nachname
                        strColumn = strColumn.Replace("SUM(", "(")
                    ElseIf (pId - alHAB_ColumnID - 11) Mod alAdrKat_FieldCount = 0 Then
                        'Name 1
                        strColumn = strColumn.Replace("SUM(", "(")

                    ElseIf (pId - alHAB_ColumnID - 18) Mod alAdrKat_FieldCount = 0 Then
                        'ZUSSNAMENi
                        strColumn = strColumn.Replace("SUM(", "(")
                    ElseIf (pId - alHAB_ColumnID - 19) Mod alAdrKat_FieldCount = 0 Then
                        'ZUSNAMi
                        strColumn = strColumn.Replace("SUM(", "(")
                    ElseIf (pId - alHAB_ColumnID - 20) Mod alAdrKat_FieldCount = 0 Then
                        'ORCHIDEEi
                        strColumn = strColumn.Replace("SUM(", "(")
                    ElseIf (pId - alHAB_ColumnID - 21) Mod alAdrKat_FieldCount = 0 Then
                        'ZULKSTRi
                        strColumn = strColumn.Replace("SUM(", "(")
                    ElseIf (pId - alHAB_ColumnID - 22) Mod alAdrKat_FieldCount = 0 Then
                        'ZULKSTRNRi
                        strColumn = strColumn.Replace("SUM(", "(")
                    ElseIf (pId - alHAB_ColumnID - 23) Mod alAdrKat_FieldCount = 0 Then
                        'ZULPLZi
                        strColumn = strColumn.Replace("SUM(", "(")
                    End If

                ' Same block pattern for the RECH column range, where only offsets 11 and 13 are
                ' unwrapped.
                Case alRech_ColumnID To 699999
                    If (pId - alRech_ColumnID - 11) Mod alAdrKat_FieldCount = 0 Then
                        'Vorname Nachname
                        strColumn = strColumn.Replace("SUM(", "(")
                    ElseIf (pId - alRech_ColumnID - 13) Mod alAdrKat_FieldCount = 0 Then
                        'ZUSNAMen
                        strColumn = strColumn.Replace("SUM(", "(")
                    End If
            End Select
        ElseIf strSumGanzAusdruck = "" Then
            'nur bei agrgregaten
            If pInGroupBy Then
                ' Aggregate path with no aggregate name supplied: the repeating HAB address name
                ' fields are removed from GROUP BY, and all other ids keep their expression
                ' unchanged.
                Select Case pId
                    Case alHAB_ColumnID To 299999
                        If (pId - alHAB_ColumnID - 6) Mod alAdrKat_FieldCount = 0 Then
                            'Vorname Nachname
                            strColumn = ""
                        ElseIf (pId - alHAB_ColumnID - 11) Mod alAdrKat_FieldCount = 0 Then
                            'Name 1
                            strColumn = ""

                        ElseIf (pId - alHAB_ColumnID - 18) Mod alAdrKat_FieldCount = 0 Then
                            'ZUSSNAMENi
                            strColumn = ""
                        ElseIf (pId - alHAB_ColumnID - 19) Mod alAdrKat_FieldCount = 0 Then
                            'ZUSNAMi
                            strColumn = ""
                        ElseIf (pId - alHAB_ColumnID - 20) Mod alAdrKat_FieldCount = 0 Then
                            'ORCHIDEEi
                            strColumn = ""
                        ElseIf (pId - alHAB_ColumnID - 21) Mod alAdrKat_FieldCount = 0 Then
                            'ZULKSTRi
                            strColumn = ""
                        ElseIf (pId - alHAB_ColumnID - 22) Mod alAdrKat_FieldCount = 0 Then
                            'ZULKSTRNRi
                            strColumn = ""
                        ElseIf (pId - alHAB_ColumnID - 23) Mod alAdrKat_FieldCount = 0 Then
                            'ZULPLZi
                            strColumn = ""
                        End If
                End Select
            End If

        Else
            'GANZ AUSDRUCK
            If pInGroupBy Then
                ' When an aggregate name is supplied, no column is grouped on, since the value is
                ' itself aggregated.
                strColumn = ""
            Else
                ' Stays True when the expression must still be wrapped in strSumGanzAusdruck
                ' below; each special case sets it False because it builds its own complete
                ' aggregate expression.
                Dim bAggregateFunction As Boolean = True
                Select Case pId
                    Case 234
                        If UCase(pTyp) = "HAB" Then
                            ' Share of the total: each group's KUBATUR sum times 100 over the sum
                            ' across all groups, e.g. groups of 30 and 70 give 30 and 70; a zero
                            ' total gives NULL to avoid dividing by zero.
                            strColumn = "CASE WHEN (SUM(SUM(HAB.KUBATUR)) OVER()) = 0 THEN NULL ELSE SUM(HAB.KUBATUR)*100/SUM(SUM(HAB.KUBATUR)) OVER() END"
                            bAggregateFunction = False
                        End If
                    Case 248, 249, 250, 251, 252, 253, 254, 255
                        If UCase(pTyp) = "HAB" Then
                            ' Shows one value when the group agrees and a range otherwise, e.g.
                            ' minimum 'A' and maximum 'C' give 'A-C', while 'B' and 'B' give 'B'.
                            strColumn = String.Format("CASE WHEN MIN({0}) = MAX({0}) THEN MIN({0}) ELSE MIN({0}) + '-' + MAX({0}) END", strColumn)
                            bAggregateFunction = False
                        End If
                    Case 256
                        If UCase(pTyp) = "HAB" Then
                            ' Same range idea for a number, formatted with the SQL Server FORMAT
                            ' pattern 'N' plus the LAENGE_DEC setting; with LAENGE_DEC 2, a
                            ' minimum of 4.5 and a maximum of 12 give '4.50-12.00' in a culture
                            ' using a point as the decimal mark.
                            strColumn = String.Format("CASE WHEN MIN({0}) = MAX({0}) THEN FORMAT(MIN({0}), {1})  ELSE FORMAT(MIN({0}), {1}) + '-' + FORMAT(MAX({0}), {1}) END", strColumn, "'N" & C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC") & "'")
                            bAggregateFunction = False
                        End If

                    Case 259
                        If UCase(pTyp) = "HAB" Then
                            ' Id 259 keeps the delegated expression as it is, since it already
                            ' aggregates.
                            bAggregateFunction = False
                        End If
                    Case 285
                        If UCase(pTyp) = "HAB" Then
                            ' Piece-weighted average length, e.g. 3 pieces of 4 and 1 piece of 5
                            ' give (12+5)/4 = 4.25; NULL sums count as 0, and a zero piece count
                            ' returns 0 instead of dividing.
                            strColumn = "(CASE WHEN ISNULL(SUM(HAB.STK),0) = 0 THEN 0 ELSE ISNULL(SUM(HAB.LAENGE*HAB.STK),0)/SUM(HAB.STK) END)"
                            bAggregateFunction = False
                        End If

                    Case 294, 911, 912, 913, 914, 915, 916
                        If UCase(pTyp) = "HAB" Then
                            Select Case pId
                                Case 294
                                    ' Price per unit of quantity: the ERLOS price sum over the sum
                                    ' of the matching quantity column, NULL when that quantity
                                    ' sums to zero. When AllowAusgangRechData returns False the
                                    ' CASE test is always true, so the column keeps its place but
                                    ' always yields NULL; the following ids repeat this for the
                                    ' other quantity columns.
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.KUBATUR,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.KUBATUR) END", "CASE WHEN 0 = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.KUBATUR) END"))
                                Case 911
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.MENGE_ATTO,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.MENGE_ATTO) END", "CASE WHEN 0 = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.MENGE_ATTO) END"))
                                Case 912
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.MENGE_LUTRO,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.MENGE_LUTRO) END", "CASE WHEN 0 = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.MENGE_LUTRO) END"))
                                Case 913
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.MENGE_RM,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.MENGE_RM) END", "CASE WHEN 0 = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.MENGE_RM) END"))
                                Case 914
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.MENGE_SRM,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.MENGE_SRM) END", "CASE WHEN 0 = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.MENGE_SRM) END"))
                                Case 915
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.MENGE_MWH,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.MENGE_MWH) END", "CASE WHEN 0 = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.MENGE_MWH) END"))
                                Case 916
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.MENGE_TRANSP,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.MENGE_TRANSP) END", "CASE WHEN 0 = 0 THEN NULL ELSE SUM(ERLOS.PREIS)/SUM(HAB.MENGE_TRANSP) END"))
                            End Select

                            bAggregateFunction = False
                        End If

                    Case 298, 917, 918, 919, 920, 921, 922
                        If UCase(pTyp) = "HAB" Then
                            Select Case pId
                                Case 298
                                    ' Same per-unit pattern using PREIS_ABSCHLAG; the 1=1 test
                                    ' likewise makes the result always NULL when
                                    ' AllowAusgangRechData returns False.
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.KUBATUR,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.KUBATUR) END", "CASE WHEN 1=1 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.KUBATUR) END"))
                                Case 917
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.MENGE_ATTO,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.MENGE_ATTO) END", "CASE WHEN 1=1 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.MENGE_ATTO) END"))
                                Case 918
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.MENGE_LUTRO,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.MENGE_LUTRO) END", "CASE WHEN 1=1 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.MENGE_LUTRO) END"))
                                Case 919
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.MENGE_RM,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.MENGE_RM) END", "CASE WHEN 1=1 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.MENGE_RM) END"))
                                Case 920
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.MENGE_SRM,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.MENGE_SRM) END", "CASE WHEN 1=1 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.MENGE_SRM) END"))
                                Case 921
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.MENGE_MWH,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.MENGE_MWH) END", "CASE WHEN 1=1 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.MENGE_MWH) END"))
                                Case 922
                                    strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.MENGE_TRANSP,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.MENGE_TRANSP) END", "CASE WHEN 1=1 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.MENGE_TRANSP) END"))
                            End Select

                            bAggregateFunction = False
                        End If


                    Case 908
                        If UCase(pTyp) = "HAB" Then
                            ' Like 294, but taking the price from ERLOS_KURS instead of ERLOS.
                            strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.KUBATUR,0)) = 0 THEN NULL ELSE SUM(ERLOS_KURS.PREIS)/SUM(HAB.KUBATUR) END", "CASE WHEN 0 = 0 THEN NULL ELSE SUM(ERLOS_KURS.PREIS)/SUM(HAB.KUBATUR) END"))
                            bAggregateFunction = False
                        End If

                    Case 910
                        If UCase(pTyp) = "HAB" Then
                            ' Like 298, taking PREIS_ABSCHLAG from ERLOS_KURS.
                            strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.KUBATUR,0)) = 0 THEN NULL ELSE SUM(ERLOS_KURS.PREIS_ABSCHLAG)/SUM(HAB.KUBATUR) END", "CASE WHEN 1=1 THEN NULL ELSE SUM(ERLOS_KURS.PREIS_ABSCHLAG)/SUM(HAB.KUBATUR) END"))

                            bAggregateFunction = False
                        End If

                    ' The HAB name fields at block offsets 6 and 11 are left unwrapped, so the
                    ' delegated expression is used unchanged in the aggregate query.
                    Case alHAB_ColumnID To 299999
                        If (pId - alHAB_ColumnID - 6) Mod alAdrKat_FieldCount = 0 Then
                            'Vorname Nachname
                            bAggregateFunction = False
                        ElseIf (pId - alHAB_ColumnID - 11) Mod alAdrKat_FieldCount = 0 Then
                            'Name 1
                            bAggregateFunction = False
                        End If


                    ' In the RECH range, offsets 11 and 13 are left unwrapped; offsets 184 and 186
                    ' become per-volume price expressions for RECH or HAB types and are left
                    ' unwrapped for any other type.
                    Case alRech_ColumnID To 699999
                        If (pId - alRech_ColumnID - 11) Mod alAdrKat_FieldCount = 0 Then
                            'Vorname Nachname
                            bAggregateFunction = False
                        ElseIf (pId - alRech_ColumnID - 13) Mod alAdrKat_FieldCount = 0 Then
                            'Name 1
                            bAggregateFunction = False

                        ElseIf (pId - alRech_ColumnID - 184) Mod alAdrKat_FieldCount = 0 Then
                            'Wertfestsetzungskunde
                            If (UCase(pTyp) = "RECH") Or (UCase(pTyp) = "HAB") Then
                                ' Offset 184 gives PREIS_ABSCHLAG from ERLOS per summed KUBATUR,
                                ' always NULL without permission to read outgoing invoice data.
                                strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.KUBATUR,0)) = 0 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.KUBATUR) END", "CASE WHEN 1=1 THEN NULL ELSE SUM(ERLOS.PREIS_ABSCHLAG)/SUM(HAB.KUBATUR) END"))
                                bAggregateFunction = False
                            End If

                            bAggregateFunction = False
                        ElseIf (pId - alRech_ColumnID - 186) Mod alAdrKat_FieldCount = 0 Then
                            'Rechnungsempfäfnger
                            If (UCase(pTyp) = "RECH") Or (UCase(pTyp) = "HAB") Then
                                ' Offset 186 uses ERLOS_KURS instead of ERLOS in the same formula.
                                strColumn = CStr(IIf(AllowAusgangRechData(), "CASE WHEN SUM(ISNULL(HAB.KUBATUR,0)) = 0 THEN NULL ELSE SUM(ERLOS_KURS.PREIS_ABSCHLAG)/SUM(HAB.KUBATUR) END", "CASE WHEN 1=1 THEN NULL ELSE SUM(ERLOS_KURS.PREIS_ABSCHLAG)/SUM(HAB.KUBATUR) END"))
                                bAggregateFunction = False
                            End If
                            bAggregateFunction = False
                        End If

                End Select
                ' Any column not handled above is wrapped in the aggregate named by
                ' strSumGanzAusdruck, e.g. "SUM" and "HAB.KUBATUR" give "SUM(HAB.KUBATUR)".
                If bAggregateFunction Then
                    'Agregates
                    If strSumGanzAusdruck = "FORXML" Then
                        ' FORXML is a marker, not a function name, so it is cleared and the column
                        ' only gets plain parentheses, e.g. "(HAB.KUBATUR)".
                        strSumGanzAusdruck = ""
                    End If
                    strColumn = $"{strSumGanzAusdruck}({strColumn})"
                End If
            End If
        End If

        ' The format set through pstrFormatByRef is left as the mapping set it; none of the
        ' context adjustments above change it.
        Return strColumn
    End Function
#End Region 'SQL

End Class 'C_GenOld
End Namespace
