' Builds SQL text for access-control filtering, for address and goods searches, for search
' category filters and for the lists of maintainable lookup tables. ACL turns one ACL row into a
' condition that starts with " AND ", with the form chosen per table. GetWhereACL and
' GetWhereACLAdd return that condition without or with the prefix, and ACL_ORG holds the form
' shared by tables filtered on ID_ACL_ORG. The search builders take a base FROM and WHERE from a
' GenModule, narrow them with the private Append helpers and hand them to SqlGenerator.
' GetAdrKatFilter and GetWarenKatFilter produce the category lists those helpers consume, and the
' GetTabele functions pair localized captions with table names.
Imports System.Text
Imports Microsoft.Data.SqlClient
Imports JaldeRio.ModelsUni
Imports CalbeTra

''' <summary>
''' Every member is Shared and the class keeps no fields, so calls share no state; ACL rows, options
''' and categories are read from the database through DALLgen.C_Data.Table on each call that needs
''' them.
''' </summary>
Public Class C_SqlDataSource

    ''' <summary>
    ''' Mid is 1-based, so starting at position 6 drops the five characters of the leading " AND "
    ''' and leaves a condition usable right after WHERE; an empty result from ACL stays empty.
    ''' Example: " AND T_FARBE.ID_ACL = 3" becomes "T_FARBE.ID_ACL = 3".
    ''' </summary>
    Public Shared Function GetWhereACL(table As String, ID_ACL As Integer) As String
        Return Mid(ACL(table, ID_ACL), 6)
    End Function
    ''' <summary>
    ''' Returns the condition with its leading " AND ", for appending to a WHERE that already holds
    ''' a condition, as GetWarenKatFilter does inside its subquery.
    ''' </summary>
    Public Shared Function GetWhereACLAdd(table As String, ID_ACL As Integer) As String
        Return ACL(table, ID_ACL)
    End Function
    ''' <summary>
    ''' Builds the level filter for tables with an ID_ACL_ORG column in which rows without an ACL
    ''' owner stay visible; ACL calls it for LOS_VORGABE and the long table list.
    ''' </summary>
    Public Shared Function ACL_ORG(table As String, ID_ACL As Integer) As String
        Dim strTag As String = ""
        Dim D_ACL As DataTable

        ' Only the first row is read; when no row exists for ID_ACL, or all five level columns are
        ' NULL, no branch runs and an empty string comes back, which callers treat as no
        ' restriction.
        D_ACL = DALLgen.C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & ID_ACL)
        If D_ACL.Rows.Count <> 0 Then
            ' The levels are tested from ID_ACL_0 upward and the first non-NULL column decides, so
            ' an entry with ID_ACL_0 filled is limited to its own ID even when higher levels are
            ' filled too.
            If Not IsDBNull(D_ACL.Rows(0)("ID_ACL_0")) Then '5 = 0
                ' {0} is a String.Format placeholder for the table name, filled in at the end; in
                ' every branch, rows whose ID_ACL_ORG is NULL remain visible.
                strTag = " AND ( {0}.ID_ACL_ORG IS NULL OR " & "{0}.ID_ACL_ORG" & " = " & ID_ACL & ")"
            ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_1")) Then '4 = 1
                ' Widens the match to all ACL entries sharing the same ID_ACL_1 value. Example:
                ' entry 7 with ID_ACL_0 NULL and ID_ACL_1 = 3 gives, for T_KONTO, " AND (
                ' T_KONTO.ID_ACL_ORG IS NULL OR  T_KONTO.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE
                ' ID_ACL_1 = 3))".
                strTag = " AND ( " & "{0}.ID_ACL_ORG" & " IS NULL OR  " & "{0}.ID_ACL_ORG" & " IN (SELECT ID FROM ACL WHERE ID_ACL_1 = " & D_ACL.Rows(0)("ID_ACL_1") & "))"
            ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_2")) Then '= 2
                ' The remaining branches repeat the pattern one level further up, grouping by the
                ' first filled column among ID_ACL_2 to ID_ACL_4.
                strTag = " AND ( " & "{0}.ID_ACL_ORG" & " IS NULL OR {0}.ID_ACL_ORG" & " IN (SELECT ID FROM ACL WHERE ID_ACL_2 = " & D_ACL.Rows(0)("ID_ACL_2") & "))"
            ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_3")) Then '= 3
                strTag = " AND ( " & "{0}.ID_ACL_ORG" & " IS NULL OR " & "{0}.ID_ACL_ORG" & " IN (SELECT ID FROM ACL WHERE ID_ACL_3 = " & D_ACL.Rows(0)("ID_ACL_3") & "))"
            ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_4")) Then '= 4
                strTag = " AND ( " & "{0}.ID_ACL_ORG" & " IS NULL OR " & "{0}.ID_ACL_ORG" & " IN (SELECT ID FROM ACL WHERE ID_ACL_4 = " & D_ACL.Rows(0)("ID_ACL_4") & "))"
            End If
        End If

        D_ACL = Nothing
        ' Formatting runs only when a branch produced text, and the table name then replaces every
        ' {0} in it.
        If strTag <> "" Then
            strTag = String.Format(strTag, table)
        End If
        Return strTag
    End Function
    ''' <summary>
    ''' Chooses the filter form by table name: some tables are filtered on ID_ACL_ORG and some on
    ''' ID_ACL, some keep rows without an owner and some drop them, and any table not listed falls
    ''' to Case Else. The result is either empty or starts with " AND ".
    ''' </summary>
    Public Shared Function ACL(table As String, ID_ACL As Integer) As String
        Dim strTag As String = ""
        Dim D_ACL As DataTable

        Select Case table
            Case "LOS_VORGABE"
                strTag = ACL_ORG("LOS_VORGABE", ID_ACL)
                ' Strips the " AND " from ACL_ORG's result and wraps it again with one more NULL
                ' test on the same column. Example: " AND ( X )" becomes " AND (( X ) OR
                ' LOS_VORGABE.ID_ACL_ORG IS NULL)".
                If strTag <> "" Then strTag = " AND (" & Mid(strTag, 6) & " OR LOS_VORGABE.ID_ACL_ORG IS NULL)"
            Case "VERTRAG_KOPF"
                ' Subquery of visible contract IDs: contracts with IST_RAHMENVERTRAG = 1 whose own
                ' ID_ACL_ORG or any joined VERTRAG_RAHMEN.ID_ACL equals ID_ACL, joined by UNION
                ' ALL with every contract flagged 0. The LEFT JOIN may repeat an ID, which makes
                ' no difference inside IN.
                strTag = "SELECT VERTRAG_KOPF.ID " &
            "FROM VERTRAG_KOPF LEFT JOIN VERTRAG_RAHMEN ON VERTRAG_RAHMEN.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID " &
            "WHERE VERTRAG_KOPF.IST_RAHMENVERTRAG = 1 AND " & ID_ACL & " IN (VERTRAG_KOPF.ID_ACL_ORG,VERTRAG_RAHMEN.ID_ACL) " &
            "UNION ALL " &
            "SELECT VERTRAG_KOPF.ID " &
            "FROM VERTRAG_KOPF " &
            "WHERE VERTRAG_KOPF.IST_RAHMENVERTRAG = 0"

                ' The level condition below is appended after the text's last WHERE, so it narrows
                ' only the second SELECT of the UNION ALL, the contracts flagged 0. ID_ACL_0 is
                ' not tested here; the first filled column among ID_ACL_1 to ID_ACL_4 decides, and
                ' an entry with none of them filled adds nothing.
                D_ACL = DALLgen.C_Data.Table("SELECT ID_ACL_0, ID_ACL_1, ID_ACL_2, ID_ACL_3, ID_ACL_4 FROM ACL WHERE ID = " & ID_ACL)
                If D_ACL.Rows.Count <> 0 Then
                    If Not IsDBNull(D_ACL.Rows(0)("ID_ACL_1")) Then '4 = 1
                        ' ISNULL(...,0) = 0 admits both NULL and 0 as contracts without an owner,
                        ' unlike the plain IS NULL tests used for other tables.
                        strTag = strTag & " AND (ISNULL(VERTRAG_KOPF.ID_ACL_ORG,0) = 0 OR VERTRAG_KOPF.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_1 = " & D_ACL.Rows(0)("ID_ACL_1") & "))"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_2")) Then '= 2
                        strTag = strTag & " AND (ISNULL(VERTRAG_KOPF.ID_ACL_ORG,0) = 0 OR VERTRAG_KOPF.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_2 = " & D_ACL.Rows(0)("ID_ACL_2") & "))"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_3")) Then '= 3
                        strTag = strTag & " AND (ISNULL(VERTRAG_KOPF.ID_ACL_ORG,0) = 0 OR VERTRAG_KOPF.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_3 = " & D_ACL.Rows(0)("ID_ACL_3") & "))"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_4")) Then '= 4
                        strTag = strTag & " AND (ISNULL(VERTRAG_KOPF.ID_ACL_ORG,0) = 0 OR VERTRAG_KOPF.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_4 = " & D_ACL.Rows(0)("ID_ACL_4") & "))"
                    End If
                End If
                D_ACL = Nothing
                ' This table always gets a condition, even with no ACL row, because the
                ' framework-contract part of the subquery applies in any case.
                strTag = " AND VERTRAG_KOPF.ID IN (" & strTag & ")"

            Case "ADR"
                ' The user comes from C_ObneZoGenDLL.ID_USER rather than from a parameter. Exactly
                ' one USERS row with RAHMENVERTRAG = 1 limits addresses to the caller's own ACL
                ' entry plus those without one, and then no ACL row is read at all.
                If DALLgen.C_Data.Table("SELECT ID FROM USERS WHERE RAHMENVERTRAG = 1 AND ID = " & C_ObneZoGenDLL.ID_USER).Rows.Count = 1 Then
                    strTag = " AND (ADR.ID_ACL_ORG IS NULL OR ADR.ID_ACL_ORG = " & ID_ACL & ")"
                Else
                    Dim D_ACL_TFILTER As DataTable
                    ' With option ADRNR_SICHTBARKEIT_DREHEN at 1, each level's condition also
                    ' admits addresses whose ID_ACL_ORG equals one of the higher level values
                    ' themselves, listed literally in an IN list.
                    If C_ObneZoGenDLL.OptionenGetNumber("ADRNR_SICHTBARKEIT_DREHEN") = 1 Then

                        D_ACL_TFILTER = DALLgen.C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & ID_ACL)
                        If D_ACL_TFILTER.Rows.Count <> 0 Then
                            If Not IsDBNull(D_ACL_TFILTER.Rows(0)("ID_ACL_0")) Then '5 = 0
                                ' For an entry with ID_ACL_0 filled, the IN list holds the values
                                ' of ID_ACL_1 to ID_ACL_4. Example: entry 7 with levels 3, 2, 1
                                ' and 9 gives " AND (ADR.ID_ACL_ORG IS NULL OR ADR.ID_ACL_ORG = 7
                                ' OR ADR.ID_ACL_ORG IN (3,2,1,9))".
                                strTag = " AND (ADR.ID_ACL_ORG IS NULL OR ADR.ID_ACL_ORG = " & ID_ACL & " OR ADR.ID_ACL_ORG IN (" & D_ACL_TFILTER.Rows(0)("ID_ACL_1") & "," & D_ACL_TFILTER.Rows(0)("ID_ACL_2") & "," & D_ACL_TFILTER.Rows(0)("ID_ACL_3") & "," & D_ACL_TFILTER.Rows(0)("ID_ACL_4") & ")" & ")"
                            ElseIf Not IsDBNull(D_ACL_TFILTER.Rows(0)("ID_ACL_1")) Then '4 = 1
                                ' Each lower branch lists only the levels above the deciding one,
                                ' so the ID_ACL_4 branch ends without an extra list.
                                strTag = " AND (ADR.ID_ACL_ORG IS NULL OR ADR.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_1 = " & D_ACL_TFILTER.Rows(0)("ID_ACL_1") & ")" & " OR ADR.ID_ACL_ORG IN (" & D_ACL_TFILTER.Rows(0)("ID_ACL_2") & "," & D_ACL_TFILTER.Rows(0)("ID_ACL_3") & "," & D_ACL_TFILTER.Rows(0)("ID_ACL_4") & ")" & ")"
                            ElseIf Not IsDBNull(D_ACL_TFILTER.Rows(0)("ID_ACL_2")) Then '= 2
                                strTag = " AND (ADR.ID_ACL_ORG IS NULL OR ADR.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_2 = " & D_ACL_TFILTER.Rows(0)("ID_ACL_2") & ")" & " OR ADR.ID_ACL_ORG IN (" & D_ACL_TFILTER.Rows(0)("ID_ACL_3") & "," & D_ACL_TFILTER.Rows(0)("ID_ACL_4") & ")" & ")"
                            ElseIf Not IsDBNull(D_ACL_TFILTER.Rows(0)("ID_ACL_3")) Then '= 3
                                strTag = " AND (ADR.ID_ACL_ORG IS NULL OR ADR.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_3 = " & D_ACL_TFILTER.Rows(0)("ID_ACL_3") & ")" & " OR ADR.ID_ACL_ORG IN (" & D_ACL_TFILTER.Rows(0)("ID_ACL_4") & ")" & ")"
                            ElseIf Not IsDBNull(D_ACL_TFILTER.Rows(0)("ID_ACL_4")) Then '= 4
                                strTag = " AND (ADR.ID_ACL_ORG IS NULL OR ADR.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_4 = " & D_ACL_TFILTER.Rows(0)("ID_ACL_4") & "))"
                            End If
                        End If
                        D_ACL_TFILTER = Nothing
                    Else
                        ' Without the option, addresses get the same level logic as ACL_ORG, with
                        ' the ADR table name written inline instead of a {0} placeholder.
                        D_ACL_TFILTER = DALLgen.C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & ID_ACL)
                        If D_ACL_TFILTER.Rows.Count <> 0 Then
                            If Not IsDBNull(D_ACL_TFILTER.Rows(0)("ID_ACL_0")) Then '5 = 0
                                strTag = " AND (ADR.ID_ACL_ORG IS NULL OR ADR.ID_ACL_ORG = " & ID_ACL & ")"
                            ElseIf Not IsDBNull(D_ACL_TFILTER.Rows(0)("ID_ACL_1")) Then '4 = 1
                                strTag = " AND (ADR.ID_ACL_ORG IS NULL OR ADR.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_1 = " & D_ACL_TFILTER.Rows(0)("ID_ACL_1") & "))"
                            ElseIf Not IsDBNull(D_ACL_TFILTER.Rows(0)("ID_ACL_2")) Then '= 2
                                strTag = " AND (ADR.ID_ACL_ORG IS NULL OR ADR.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_2 = " & D_ACL_TFILTER.Rows(0)("ID_ACL_2") & "))"
                            ElseIf Not IsDBNull(D_ACL_TFILTER.Rows(0)("ID_ACL_3")) Then '= 3
                                strTag = " AND (ADR.ID_ACL_ORG IS NULL OR ADR.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_3 = " & D_ACL_TFILTER.Rows(0)("ID_ACL_3") & "))"
                            ElseIf Not IsDBNull(D_ACL_TFILTER.Rows(0)("ID_ACL_4")) Then '= 4
                                strTag = " AND (ADR.ID_ACL_ORG IS NULL OR ADR.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_4 = " & D_ACL_TFILTER.Rows(0)("ID_ACL_4") & "))"
                            End If
                        End If
                        D_ACL_TFILTER = Nothing
                    End If
                End If

            ' These tables carry ID_ACL_ORG and keep rows without an owner visible, so they use
            ' ACL_ORG unchanged.
            Case "T_GEMARKUNG", "T_QUASATOR", "MASCHINENBUCH", "WARENKATALOG", "OBRINO_KOPF", "ANLIEFERBESTAETIGUNG",
                 "BEREITSMELDUNG", "TRANSPORTAUFTRAG", "LIEFERSCHEIN", "ANNAHMESCHEIN", "STEH_PROTOKOLL_KOPF", "CIM_KOPF",
                 "T_GR_ADRESS", "T_GR_ADRESS_UNTERBEREICH", "T_GR_ADRESS_BEREICH", "T_KONTO", "T_KLR_TAETIGKEIT"
                strTag = ACL_ORG(table, ID_ACL)

            ' The same level logic as ACL_ORG, but on the ID_ACL column; rows with a NULL ID_ACL
            ' stay visible.
            Case "T_KLR_LOHNARTEN", "T_KLR_KOSTENTRAEGER", "T_KLR_PROJEKT"
                D_ACL = DALLgen.C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & ID_ACL)
                If D_ACL.Rows.Count <> 0 Then
                    If Not IsDBNull(D_ACL.Rows(0)("ID_ACL_0")) Then '5 = 0
                        strTag = " AND ({0}.ID_ACL IS NULL OR " & "{0}.ID_ACL" & " = " & ID_ACL & ")"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_1")) Then '4 = 1
                        strTag = " AND ({0}.ID_ACL IS NULL OR " & "{0}.ID_ACL" & " IN (SELECT ID FROM ACL WHERE ID_ACL_1 = " & D_ACL.Rows(0)("ID_ACL_1") & "))"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_2")) Then '= 2
                        strTag = " AND ({0}.ID_ACL IS NULL OR " & "{0}.ID_ACL" & " IN (SELECT ID FROM ACL WHERE ID_ACL_2 = " & D_ACL.Rows(0)("ID_ACL_2") & "))"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_3")) Then '= 3
                        strTag = " AND ({0}.ID_ACL IS NULL OR " & "{0}.ID_ACL" & " IN (SELECT ID FROM ACL WHERE ID_ACL_3 = " & D_ACL.Rows(0)("ID_ACL_3") & "))"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_4")) Then '= 4
                        strTag = " AND ({0}.ID_ACL IS NULL OR " & "{0}.ID_ACL" & " IN (SELECT ID FROM ACL WHERE ID_ACL_4 = " & D_ACL.Rows(0)("ID_ACL_4") & "))"
                    End If
                End If

                D_ACL = Nothing
                If strTag <> "" Then
                    strTag = String.Format(strTag, table)
                End If

            ' The ACL table is filtered on its own ID: an entry with ID_ACL_0 filled sees only
            ' itself, and any other entry sees every entry of its group at the deciding level.
            Case "ACL"
                D_ACL = DALLgen.C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & ID_ACL)
                If D_ACL.Rows.Count <> 0 Then
                    If Not IsDBNull(D_ACL.Rows(0)("ID_ACL_0")) Then '5 = 0
                        strTag = " AND " & table & ".ID = " & ID_ACL
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_1")) Then '4 = 1
                        strTag = " AND " & table & ".ID IN (SELECT ID FROM ACL WHERE ID_ACL_1 = " & D_ACL.Rows(0)("ID_ACL_1") & ")"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_2")) Then '= 2
                        strTag = " AND " & table & ".ID IN (SELECT ID FROM ACL WHERE ID_ACL_2 = " & D_ACL.Rows(0)("ID_ACL_2") & ")"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_3")) Then '= 3
                        strTag = " AND " & table & ".ID IN (SELECT ID FROM ACL WHERE ID_ACL_3 = " & D_ACL.Rows(0)("ID_ACL_3") & ")"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_4")) Then '= 4
                        strTag = " AND " & table & ".ID IN (SELECT ID FROM ACL WHERE ID_ACL_4 = " & D_ACL.Rows(0)("ID_ACL_4") & ")"
                    End If
                End If

                D_ACL = Nothing
                ' These strings contain no {0}, so String.Format returns them unchanged.
                If strTag <> "" Then
                    strTag = String.Format(strTag, table)
                End If

            ' For FOERDER_KOPF, rows with a NULL ID_ACL_ORG are excluded; only AUFTRAG_KOPF gets
            ' the NULL allowance added below.
            Case "FOERDER_KOPF", "AUFTRAG_KOPF"
                D_ACL = DALLgen.C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & ID_ACL)
                If D_ACL.Rows.Count <> 0 Then
                    If Not IsDBNull(D_ACL.Rows(0)("ID_ACL_0")) Then '5 = 0
                        strTag = " AND " & table & ".ID_ACL_ORG = " & ID_ACL
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_1")) Then '4 = 1
                        strTag = " AND " & table & ".ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_1 = " & D_ACL.Rows(0)("ID_ACL_1") & ")"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_2")) Then '= 2
                        strTag = " AND " & table & ".ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_2 = " & D_ACL.Rows(0)("ID_ACL_2") & ")"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_3")) Then '= 3
                        strTag = " AND " & table & ".ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_3 = " & D_ACL.Rows(0)("ID_ACL_3") & ")"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_4")) Then '= 4
                        strTag = " AND " & table & ".ID_ACL_ORG IN (SELECT ID FROM ACL WHERE ID_ACL_4 = " & D_ACL.Rows(0)("ID_ACL_4") & ")"
                    End If
                End If

                D_ACL = Nothing
                If strTag <> "" Then
                    Select Case table
                        Case "AUFTRAG_KOPF"
                            ' Example: " AND AUFTRAG_KOPF.ID_ACL_ORG = 7" becomes " AND
                            ' (AUFTRAG_KOPF.ID_ACL_ORG = 7 OR AUFTRAG_KOPF.ID_ACL_ORG IS NULL)".
                            strTag = " AND (" & Mid(strTag, 6) & " OR " & table & ".ID_ACL_ORG IS NULL)"
                    End Select
                End If

            Case "HAB_KOPF"
                ' Shows a message box and leaves strTag empty, so HAB_KOPF receives no ACL
                ' condition.
                MsgBox("error hab_kopf")
            Case Else
                ' The generated text refers to table.ID_ACL, so any table that reaches this branch
                ' needs that column; rows with a NULL ID_ACL are excluded except for T_RELTABLE
                ' below.
                D_ACL = DALLgen.C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & ID_ACL)
                If D_ACL.Rows.Count <> 0 Then
                    If Not IsDBNull(D_ACL.Rows(0)("ID_ACL_0")) Then '5 = 0
                        strTag = " AND " & table & ".ID_ACL = " & ID_ACL
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_1")) Then '4 = 1
                        strTag = " AND " & table & ".ID_ACL IN (SELECT ID FROM ACL WHERE ID_ACL_1 = " & D_ACL.Rows(0)("ID_ACL_1") & ")"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_2")) Then '= 2
                        strTag = " AND " & table & ".ID_ACL IN (SELECT ID FROM ACL WHERE ID_ACL_2 = " & D_ACL.Rows(0)("ID_ACL_2") & ")"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_3")) Then '= 3
                        strTag = " AND " & table & ".ID_ACL IN (SELECT ID FROM ACL WHERE ID_ACL_3 = " & D_ACL.Rows(0)("ID_ACL_3") & ")"
                    ElseIf Not IsDBNull(D_ACL.Rows(0)("ID_ACL_4")) Then '= 4
                        strTag = " AND " & table & ".ID_ACL IN (SELECT ID FROM ACL WHERE ID_ACL_4 = " & D_ACL.Rows(0)("ID_ACL_4") & ")"
                    End If
                End If
                D_ACL = Nothing
                ' Nimmt neue Whetten heraus, wenn table = T_RELTABLE
                If table = "T_RELTABLE" Then
                    ' T_RELTABLE always gets a condition: with no usable ACL row it is limited to
                    ' rows without an ACL, and otherwise those rows are admitted alongside the
                    ' level match.
                    If strTag = "" Then
                        strTag = " AND T_RELTABLE.ID_ACL IS NULL"
                    Else
                        strTag = " AND (T_RELTABLE.ID_ACL IS NULL OR " & Mid(strTag, 6) & ")"
                    End If
                End If
        End Select

        Return strTag

    End Function

    ''' <summary>
    ''' Supplies the default column list for the address search; the numbers are passed unchanged
    ''' and in this order to the overload below, which gives them to SqlGenerator as pSelColIds.
    ''' </summary>
    Public Shared Function GetAdrSearchSQL(pParams As SearchParam, pFilter As List(Of SearchFilterKat)) As String
        Dim pSelColIds As List(Of Integer) = New List(Of Integer) From {1, 2, 4, 5, 6, 435, 7, 8, 9, 33, 10, 11, 12, 13, 14, 15, 31,
                                                                    18, 19, 20, 21, 22, 25, 27, 29,
                                                                    3, 50, 51, 52, 53, 55, 56,
                                                                    57, 58, 59, 60, 61, 62,
                                                                    63, 64, 65, 66, 68, 70,
                                                                    71, 72, 73, 74, 75, 76, 35, 28, 30}
        Dim result = GetAdrSearchSQL(pParams, pFilter, pSelColIds)
        Return result
    End Function

    ''' <summary>
    ''' Returns one T-SQL batch in three parts: statements that fill local # temporary tables, the
    ''' main SELECT, and the DROP statements. Because the temp tables belong to the session, the
    ''' batch must run as a whole on one connection; the SELECT alone would fail.
    ''' </summary>
    Public Shared Function GetAdrSearchSQL(pParams As SearchParam, pFilter As List(Of SearchFilterKat), pSelColIds As List(Of Integer)) As String
        Dim moduleADR As GenModule = GenModuleRegistry.GetModule("ADR", Nothing)
        Dim whereWithFilterBlocked As String
        Dim fromWithFilterBlocked As String

        ' The base FROM and WHERE come from the ADR module, chosen by TypSQL and limited by IdAcl;
        ' Item1 is the FROM text and Item2 is the WHERE body without the keyword, which is added
        ' below.
        Dim tuple = moduleADR.GetMainFromWhere(pParams.TypSQL, pParams.IdAcl)
        fromWithFilterBlocked = tuple.Item1
        whereWithFilterBlocked = tuple.Item2

        fromWithFilterBlocked = moduleADR.GetFromSQL(24, fromWithFilterBlocked) '//F_Adr_Suche_1= 24
        ' Category and ID filters are joined with AND through AndWhere; a category list with
        ' nothing checked yields 1=2 and so an empty result.
        whereWithFilterBlocked = AppendAdrKatFilter(whereWithFilterBlocked, pFilter)
        whereWithFilterBlocked = AppendIdsFilter("ADR", whereWithFilterBlocked, pParams.FilterWhereIds)

        Dim preSql As New StringBuilder()
        Dim postSql As New StringBuilder()

        ' HighlightSQLIds must be a query returning one int column; its IDs fill #tmpADR, whose
        ' PRIMARY KEY rejects duplicates, and later set the COLOR flag.
        If Not String.IsNullOrEmpty(pParams.HighlightSQLIds) Then
            preSql.AppendLine("CREATE TABLE #tmpADR (ID_ADR int PRIMARY KEY);")
            preSql.AppendLine("INSERT INTO #tmpADR (ID_ADR) " & pParams.HighlightSQLIds & ";")
            postSql.AppendLine("DROP TABLE #tmpADR;")
        End If

        '//Standard-Abfrage
        preSql.Append("SELECT ADR.ID INTO #TT_ID FROM ").Append(fromWithFilterBlocked)
        ' All filtering happens once, here: the matching ADR IDs go into #TT_ID, grouped so each
        ' address appears once even when the FROM joins repeat it.
        If Not String.IsNullOrEmpty(whereWithFilterBlocked) Then
            preSql.Append(" WHERE ").Append(whereWithFilterBlocked)
        End If
        preSql.AppendLine(" GROUP BY ADR.ID;")
        postSql.AppendLine("DROP TABLE #TT_ID;")

        ' The term is matched as a prefix phrase against all full-text indexed columns of ADR and
        ' of ADR_JOURNAL, limited to #TT_ID, and UNION with DISTINCT keeps one row per address.
        ' Example: term abc gives CONTAINS(ADR.*,'"abc*"').
        If Not String.IsNullOrEmpty(pParams.FulltextTerm) Then
            Dim escaped = EscapeFulltextTerm(pParams.FulltextTerm)
            preSql.AppendLine("SELECT DISTINCT ID_ADR INTO #TT_FT FROM (")
            preSql.AppendLine("    SELECT ID AS ID_ADR FROM ADR WHERE ID IN (SELECT ID FROM #TT_ID) AND CONTAINS(ADR.*,'""" & escaped & "*""')")
            preSql.AppendLine("    UNION")
            preSql.AppendLine("    SELECT ID_ADR FROM ADR_JOURNAL WHERE ID_ADR IN (SELECT ID FROM #TT_ID) AND CONTAINS(ADR_JOURNAL.*,'""" & escaped & "*""')")
            preSql.AppendLine(") U;")
            postSql.AppendLine("DROP TABLE #TT_FT;")
        End If

        ' The generator receives the FROM text but an empty WHERE, because the main SELECT filters
        ' through #TT_ID instead of repeating the conditions.
        Dim sqlGenerator As New SqlGenerator(moduleADR, pSelColIds, True, fromWithFilterBlocked, "") With {
            .UseUniqueColumnNames = True,
            .ForceAddColumnID = True
        }

        Dim sbMain As New StringBuilder()
        sbMain.Append("SELECT ").Append(sqlGenerator.GenerateSqlSelectPart())
        If Not String.IsNullOrEmpty(pParams.FulltextTerm) Then
            ' The flag is built with MAX over a 0/1 CASE so it is an aggregate and fits the GROUP
            ' BY from the generator; an address is flagged when any of its joined rows has a hit.
            sbMain.Append(", ").Append("CAST(MAX(CASE WHEN FR.ID_ADR IS NULL THEN 0 ELSE 1 END) AS bit) AS FTSEARCH")
        Else
            ' Without a term, FTSEARCH is still returned as a constant 0, and COLOR is handled the
            ' same way below, so the result always has both columns.
            sbMain.Append(", ").Append("CAST(0 AS bit) AS FTSEARCH")
        End If
        If Not String.IsNullOrEmpty(pParams.HighlightSQLIds) Then
            sbMain.Append(", ").Append("CAST(MAX(CASE WHEN CR.ID_ADR Is NULL THEN 0 ELSE 1 END) As bit) As COLOR")
        Else
            sbMain.Append(", ").Append("CAST(0 AS bit) AS COLOR")
        End If
        sbMain.Append(" FROM ").Append(sqlGenerator.GenerateSqlFromPart())

        ' These LEFT JOINs follow the generator's FROM part because they refer to ADR.ID;
        ' addresses without a match are kept and get flag 0.
        If Not String.IsNullOrEmpty(pParams.HighlightSQLIds) Then
            sbMain.Append(" ").Append("LEFT JOIN #tmpADR CR ON CR.ID_ADR = ADR.ID")
        End If
        If Not String.IsNullOrEmpty(pParams.FulltextTerm) Then
            sbMain.Append(" ").Append("LEFT JOIN #TT_FT FR ON FR.ID_ADR = ADR.ID")
        End If
        ' The main SELECT reads only the addresses already chosen into #TT_ID, so the FROM is
        ' joined again without applying the filters again.
        sbMain.Append(" WHERE ADR.ID IN (SELECT ID FROM #TT_ID)")

        ' Grouping and ordering come entirely from the generator, and each clause is left out when
        ' it returns an empty string.
        Dim groupBy = sqlGenerator.GenerateSqlGroupByPart()
        If Not String.IsNullOrEmpty(groupBy) Then
            sbMain.Append(" GROUP BY ").Append(groupBy)
        End If
        Dim orderBy = sqlGenerator.GenerateSqlOrderByPart()
        If Not String.IsNullOrEmpty(orderBy) Then
            sbMain.Append(" ORDER BY ").Append(orderBy)
        End If
        sbMain.Append(";")

        ' vbCrLf ends the main statement before the DROP lines, while the preSql and postSql lines
        ' already end with the line breaks added by AppendLine.
        Return preSql.ToString() & sbMain.ToString() & vbCrLf & postSql.ToString()
    End Function

    ''' <summary>
    ''' Builds the goods catalogue search. Unlike the address search it uses no temporary tables and
    ''' passes the finished WHERE to SqlGenerator.GenerateSql.
    ''' </summary>
    Public Shared Function GetWarenSearchSQL(pParams As SearchParam, pFilter As List(Of SearchFilterKat)) As String
        Dim pSelColIds As List(Of Integer) = New List(Of Integer) From {1, 2, 3,
                                            71, 10, 4, 11, 33, 13, 12, 15, 62,
                                            34, 35, 36, 37, 38, 39, 40, 64
                                                                    }
        Dim moduleWaren As GenModule = GenModuleRegistry.GetModule("WAREN", Nothing)
        Dim whereWithFilterBlocked As String
        Dim fromWithFilterBlocked As String

        Dim tuple = moduleWaren.GetMainFromWhere(pParams.TypSQL, pParams.IdAcl)
        fromWithFilterBlocked = tuple.Item1
        whereWithFilterBlocked = tuple.Item2

        fromWithFilterBlocked = moduleWaren.GetFromSQL(10, fromWithFilterBlocked)


        ' The UNZULASSIG clause is always added, so the WHERE is never empty afterwards and later
        ' parts can be appended with a plain " AND ".
        whereWithFilterBlocked = whereWithFilterBlocked & (If(whereWithFilterBlocked = "", "", " AND  ") &
            " ISNULL(WARENKATALOG.UNZULASSIG, 0) = 0 ")
        whereWithFilterBlocked = AppendWarenKatIdsFilter(whereWithFilterBlocked, pFilter)
        whereWithFilterBlocked = AppendIdsFilter("WARENKATALOG", whereWithFilterBlocked, pParams.FilterWhereIds)

        If pParams.IdItem > 0 And pParams.TypSQL = "RECH_KOPF" Then '/Abschlagzahlung

            ' Rows.Count is 1 when the invoice is flagged IST_ABSCHLAGSZAHLUNG and 0 when it is
            ' not, so catalogue entries must carry the same flag value; a flagged invoice gives "
            ' AND WARENKATALOG.IST_ABSCHLAGSZAHLUNG = 1".
            whereWithFilterBlocked = whereWithFilterBlocked & " AND WARENKATALOG.IST_ABSCHLAGSZAHLUNG = " &
                DALLgen.C_Data.Table("SELECT ID FROM RECH_KOPF WHERE IST_ABSCHLAGSZAHLUNG = 1 AND ID = " & pParams.IdItem).Rows.Count

            ' The literal 0 in front of {0} still yields a number: IdItem 42 gives ID =042, which
            ' SQL Server reads as 42. Entries without an ID_T_KAT_ADRESS stay allowed.
            whereWithFilterBlocked = whereWithFilterBlocked & String.Format(" AND ( WARENKATALOG.ID_T_KAT_ADRESS IS NULL OR WARENKATALOG.ID_T_KAT_ADRESS in (SELECT ID_T_KAT_ADRESS FROM RECH_KOPF WHERE ID =0{0} ) ) ", pParams.IdItem)

        End If

        Dim sqlGenerator As New SqlGenerator(moduleWaren, pSelColIds, True, fromWithFilterBlocked, whereWithFilterBlocked) With {
    .UseUniqueColumnNames = True, .ForceAddColumnID = True}

        Return sqlGenerator.GenerateSql()

    End Function

    ''' <summary>
    ''' Lists address categories for a search filter. For each row, ok decides whether the category
    ''' is shown and checked decides whether it is preselected. pTypSQL selects the rule, tested in
    ''' the order below, so the exact names must stay ahead of the prefix and length tests that
    ''' would also match them.
    ''' </summary>
    Public Shared Function GetAdrKatFilter(pTypSQL As String) As List(Of SearchFilterKat)

        Dim resultList As New List(Of SearchFilterKat)
        Dim ok As Boolean = False
        Dim checked As Boolean = True

        Dim strKatSql As String = "wfp_T_KAT_ADRESS_SEL"
        Dim D_EntityKat As DataTable

        ' The stored procedure is called with ID_ADR 0. UNZULASSIG, IST_WALDBESITZER and
        ' IST_AUSFUHRENDE are used directly as Booleans below, so they must not be NULL.
        D_EntityKat = DALLgen.C_Data.Table(
            strKatSql,
            New SqlParameter() {DALLgen.C_Data.ParBindInt32("ID_ADR", 0)})

        For i As Integer = 0 To D_EntityKat.Rows.Count - 1 'ersatz für While
            ok = False
            ' By default a category is preselected unless it is marked UNZULASSIG, and the
            ' branches below may override this.
            checked = Not D_EntityKat.Rows(i).Item("UNZULASSIG")
            If pTypSQL = "ADR_ALL_OHNEANSPP_HELP" Then
                If (D_EntityKat.Rows(i).Item("TYP") <> "ANSPP") Then
                    ok = True
                End If
            ElseIf pTypSQL = "ADR_FO1RD_HELP" Then
                If D_EntityKat.Rows(i).Item("IST_WALDBESITZER") Then
                    ok = True
                End If
            ElseIf pTypSQL = "ADR_AUSFUHRENDE_HELP" Then
                If D_EntityKat.Rows(i).Item("IST_AUSFUHRENDE") Then
                    ok = True
                End If
            ElseIf pTypSQL.StartsWith("ADR_JALVEVIA_") Then
                ' Mid drops the 13-character prefix and the last five characters, so pTypSQL must
                ' be at least 18 characters long; a 19-character value yields the single character
                ' at position 14. The leading "0" turns an empty extract into 0.
                Dim ID_KAT_ADR_JALVEVIA As Integer = CInt("0" & Mid(pTypSQL, 14, pTypSQL.Length - 18)) 'ADR_JALVEVIA_2_AUFTRAG enth. mind. 13 Zeichen
                Dim LI_JALVEVIA_ADR_KAT_IDS As List(Of String) = Split(D_EntityKat.Rows(i).Item("JALVEVIA_ADR_KAT_IDS").ToString, ",").ToList
                ' Every category is shown; it is preselected only when its comma list
                ' JALVEVIA_ADR_KAT_IDS contains that number, whatever its UNZULASSIG value. Empty
                ' list entries read as 0 through the same "0" prefix.
                checked = LI_JALVEVIA_ADR_KAT_IDS.Select(Function(x) x).Where(Function(x) CInt("0" & x) = ID_KAT_ADR_JALVEVIA).Any
                ok = True
            ElseIf (pTypSQL.StartsWith("ADR_KAT_")) Then
                ' Categories marked UNZULASSIG are left out. The type list lies between the
                ' 8-character prefix and the last five characters, and the underscores around both
                ' sides make InStr match whole types only. Example: ADR_KAT_A_B_HELP gives _A_B_,
                ' so TYP B is preselected and TYP AB is not.
                If (Not D_EntityKat.Rows(i).Item("UNZULASSIG")) Then
                    checked = InStr("_" & Mid(pTypSQL, 9, pTypSQL.Length - 13) & "_", "_" & D_EntityKat.Rows(i).Item("TYP") & "_") <> 0
                    ok = True
                End If
            ElseIf (pTypSQL.Length > 9) Then
                ' Any other value longer than 9 characters loses its first four and last five
                ' characters, and only categories whose TYP appears in the remaining underscore
                ' list are shown; preselection keeps the UNZULASSIG default. Example: ADR_A_B_HELP
                ' gives A_B.
                If (InStr("_" & Mid(pTypSQL, 5, pTypSQL.Length - 9) & "_", "_" & D_EntityKat.Rows(i).Item("TYP") & "_") <> 0) Then
                    ok = True
                End If
            Else
                ' Values of 9 characters or fewer show every category.
                ok = True
            End If
            If ok Then
                Dim newSearchFilter = New SearchFilterKat
                newSearchFilter.Id = D_EntityKat.Rows(i).Item("ID")
                newSearchFilter.Name = D_EntityKat.Rows(i).Item("LANG").ToString
                newSearchFilter.Type = D_EntityKat.Rows(i).Item("TYP").ToString
                newSearchFilter.IsUnzulassig = D_EntityKat.Rows(i).Item("UNZULASSIG")
                newSearchFilter.IsChecked = checked
                resultList.Add(newSearchFilter)
            End If

        Next
        D_EntityKat = Nothing

        Return resultList

    End Function

    ''' <summary>
    ''' Overload with ACL and user only, so the goods groups get no invoice restriction.
    ''' </summary>
    Public Shared Function GetWarenKatFilter(pIdACL As Integer, pIdUser As Integer) As List(Of SearchFilterKat)
        Dim pParams As New SearchParam
        pParams.IdAcl = pIdACL
        pParams.IdUser = pIdUser
        Return GetWarenKatFilter(pParams)
    End Function

    ''' <summary>
    ''' Setting TypSQL to RECH_KOPF with the invoice ID turns on the down-payment match in
    ''' GetWarenKatFilter(SearchParam).
    ''' </summary>
    Public Shared Function GetWarenKatFilterRech(pIdACL As Integer, pIdUser As Integer, pIdRechKopf As Integer) As List(Of SearchFilterKat)
        Dim pParams As New SearchParam
        pParams.IdAcl = pIdACL
        pParams.IdUser = pIdUser
        pParams.IdItem = pIdRechKopf
        pParams.TypSQL = "RECH_KOPF"
        Return GetWarenKatFilter(pParams)
    End Function

    ''' <summary>
    ''' Returns the goods groups from T_WAREN_GR that have at least one allowed catalogue entry,
    ''' each preselected from the selection stored for the user.
    ''' </summary>
    Public Shared Function GetWarenKatFilter(pParams As SearchParam) As List(Of SearchFilterKat)
        Dim resultList As New List(Of SearchFilterKat)
        Dim checked As Boolean = True

        Dim strKatSql As String '/alle nur aus ACL meschante
        Dim D_EntityKat As DataTable

        ' IdAcl 0 skips the ACL condition, and the invoice part compares IST_ABSCHLAGSZAHLUNG with
        ' 0 or 1 as GetWarenSearchSQL does. ORDER BY puts groups without LDNR last (as 99999) and
        ' sorts NUMMER by length first, so 9 comes before 10.
        strKatSql = "Select T_WAREN_GR.ID,T_WAREN_GR.NUMMER,T_WAREN_GR.KURZ, T_WAREN_GR.LANG, " &
                    "T_WAREN_GR.ID_T_ME , T_ME.KURZ As T_ME_KURZ, T_ME.LANG As T_ME_LANG, " &
                    "T_WAREN_GR.LDNR, T_WAREN_GR.STANDART, T_WAREN_GR.UNZULASSIG FROM " &
                    "T_WAREN_GR LEFT JOIN T_ME On T_ME.ID = T_WAREN_GR.ID_T_ME  " &
                    "WHERE T_WAREN_GR.ID In " &
                    "(Select WARENKATALOG.ID_T_WAREN_GR FROM WARENKATALOG WHERE ISNULL(WARENKATALOG.UNZULASSIG, 0) = 0 " &
                     If(pParams.IdAcl = 0, "", GetWhereACLAdd("WARENKATALOG", pParams.IdAcl)) &
                    If(pParams.IdItem > 0 AndAlso pParams.TypSQL = "RECH_KOPF", " And WARENKATALOG.IST_ABSCHLAGSZAHLUNG = " &
                       DALLgen.C_Data.Table("Select ID FROM RECH_KOPF WHERE IST_ABSCHLAGSZAHLUNG = 1 And ID = " & pParams.IdItem).Rows.Count, " ") & ")" &
                    " ORDER BY ISNULL(T_WAREN_GR.LDNR,99999), LEN(T_WAREN_GR.NUMMER), T_WAREN_GR.NUMMER" '/Bei Abschlagsrechnung nur Waren, die auch in der ursprünglichen Rechnung bezogen wurden
        '/Neu 18.06.2018

        Dim tmpSelectedWarActive As String = getTextUser("Waren_GR", pParams.IdUser)
        D_EntityKat = DALLgen.C_Data.Table(strKatSql)
        For i As Integer = 0 To D_EntityKat.Rows.Count - 1 'ersatz für While
            Dim ok_Kat As Integer = 1

            checked = Not D_EntityKat.Rows(i).Item("UNZULASSIG")

            ' A group is preselected only when it is not UNZULASSIG and its ID appears in the
            ' comma list stored under Waren_GR. Entries must match exactly, with no spaces, and an
            ' empty stored value matches no ID.
            If (checked) Then
                checked = tmpSelectedWarActive.Split({","}, StringSplitOptions.None).Contains(D_EntityKat.Rows(i).Item("ID").ToString)
            End If

            ' Every returned group is added, and Type is filled from KURZ here rather than TYP.
            If ok_Kat Then
                Dim newSearchFilter = New SearchFilterKat
                newSearchFilter.Id = D_EntityKat.Rows(i).Item("ID")
                newSearchFilter.Name = D_EntityKat.Rows(i).Item("LANG").ToString
                newSearchFilter.Type = D_EntityKat.Rows(i).Item("KURZ").ToString
                newSearchFilter.IsUnzulassig = D_EntityKat.Rows(i).Item("UNZULASSIG")
                newSearchFilter.IsChecked = checked
                resultList.Add(newSearchFilter)
            End If
        Next i
        D_EntityKat = Nothing

        Return resultList

    End Function

    ''' <summary>
    ''' Doubles single quotes for the SQL string literal and removes double quotes, which would
    ''' close the phrase that wraps the term in CONTAINS. Example: it's "a" becomes it''s a.
    ''' </summary>
    Private Shared Function EscapeFulltextTerm(term As String) As String
        Return term.Replace("'", "''").Replace("""", "")
    End Function
    ''' <summary>
    ''' A missing or empty list leaves the WHERE unchanged, and a list with nothing checked adds 1=2
    ''' so no address matches. Otherwise the checked types become a quoted IN list with single
    ''' quotes doubled and Nothing taken as an empty string. Example: A and B checked give
    ''' T_KAT_ADRESS.TYP IN ('A','B').
    ''' </summary>
    Private Shared Function AppendAdrKatFilter(currentWhere As String, filter As List(Of SearchFilterKat)) As String
        If filter Is Nothing OrElse filter.Count = 0 Then
            Return currentWhere
        End If

        Dim types As List(Of String) = filter _
            .Where(Function(f) f.IsChecked) _
            .Select(Function(f) "'" & If(f.Type, "").Replace("'", "''") & "'") _
            .ToList()

        If types.Count = 0 Then
            Return AndWhere(currentWhere, "1=2")
        Else
            Return AndWhere(currentWhere, "T_KAT_ADRESS.TYP IN (" & String.Join(",", types) & ")")
        End If
    End Function
    ''' <summary>
    ''' The same three cases as AppendAdrKatFilter, but using the numeric group IDs without quotes:
    ''' IDs 3 and 8 give T_WAREN_GR.ID IN (3,8).
    ''' </summary>
    Private Shared Function AppendWarenKatIdsFilter(currentWhere As String, filter As List(Of SearchFilterKat)) As String
        If filter Is Nothing OrElse filter.Count = 0 Then
            Return currentWhere
        End If

        Dim ids As List(Of Integer) = filter _
            .Where(Function(f) f.IsChecked) _
            .Select(Function(f) f.Id) _
            .ToList()

        If ids.Count = 0 Then
            Return AndWhere(currentWhere, "1=2")
        Else
            Return AndWhere(currentWhere, "T_WAREN_GR.ID IN (" & String.Join(",", ids) & ")")
        End If
    End Function
    ''' <summary>
    ''' idsWhere is placed right after a literal 0 inside IN (...), so ",5,7" gives ADR.ID IN
    ''' (0,5,7); an empty or Nothing value adds nothing.
    ''' </summary>
    Private Shared Function AppendIdsFilter(mainTable As String, currentWhere As String, idsWhere As String) As String
        If String.IsNullOrEmpty(idsWhere) Then
            Return currentWhere
        End If
        Return AndWhere(currentWhere, String.Format("{0}.ID IN (0", mainTable) & idsWhere & ")")
    End Function
    ''' <summary>
    ''' Returns extra alone when there is no current condition and otherwise joins the two with AND,
    ''' so callers never produce a leading AND.
    ''' </summary>
    Private Shared Function AndWhere(currentWhere As String, extra As String) As String
        If String.IsNullOrEmpty(currentWhere) Then
            Return extra
        Else
            Return currentWhere & " AND " & extra
        End If
    End Function
    ''' <summary>
    ''' Reads a stored text by name for one user through wfp_LETZTE_WERTE_USERS_ACL_SEL; only the
    ''' first row's VALUE_TEXT is used, and an empty string comes back when no row exists.
    ''' </summary>
    Private Shared Function getTextUser(pValueName As String, pIdUser As Integer) As String
        Dim result As String = ""
        Dim dtToken As New DataTable
        Dim strSQL As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        dtToken = DALLgen.C_Data.Table(strSQL, New SqlParameter() {DALLgen.C_Data.ParBindNVarCh("pValueName", 80, pValueName), DALLgen.C_Data.ParBindInt32("pIdUsers", pIdUser)})

        If dtToken.Rows.Count > 0 Then
            result = dtToken.Rows(0).Item("VALUE_TEXT").ToString
        End If
        Return result
    End Function

    ''' <summary>
    ''' Pairs localized captions with a number and a lookup table name. Captions are read from Txt
    ''' by the same numbers, as strings, that are listed in the LoadColString call, and every key
    ''' used below appears in that list.
    ''' </summary>
    Public Shared Function GetTabele() As List(Of MyList)
        Dim Txt = JaldeRio.C_GenLocalizer.LoadColString(0, " 122, " &
            "230, 231, 232, 233, 234, 235, 236, 237, 238, 239, " &
            "326, 328, 333, 334, " &
            "367, 368, 370, 371, 372, 374, 375, 377, 378, 379, " &
            "413, 431, 447, 454, 459, 471, 475, 477, 483, 463, 467, " &
            " 479, 495, 499, 503, 507, 515, 577, 617, 700, 712, 715, " &
            "800, 802, 803, 839, 857, 861, " &
            "924, 949, 1012, 1082, 1085, 1087, 1088, 1089, 1090, 1434, " &
            "1767, 1768, 1779, 1804, 2077, 2277, 2561, 2565, 2574, 2578, 2582, 2586, 2781, 2785, " &
            "2789, 2815, 2850, 3162, 3163, 3222, 3312, 3721, 3722, 3791, 3971, 4022, 4023, 4241, 4242, " &
            "4455,4483,4550,842,4642,2209,4701,5040,5041", "")


        Dim myTabs = New List(Of MyList)
        ' The second argument is a fixed number per entry, not a list index: 19 and 54 are absent,
        ' and T_HOLZART appears under both 23 and 94.
        myTabs.Add(New MyList(Txt("467"), 1, "T_ABFUHR"))
        myTabs.Add(New MyList(Txt("479"), 2, "T_ABFUHRSTATUS"))
        myTabs.Add(New MyList(Txt("800"), 3, "T_ABSCHLAG"))
        myTabs.Add(New MyList(Txt("1085"), 4, "T_ABSCHLAG_TYP"))
        myTabs.Add(New MyList(Txt("378"), 5, "T_GR_ADRESS"))
        myTabs.Add(New MyList(Txt("1768"), 6, "T_GR_ADRESS_BEREICH"))
        myTabs.Add(New MyList(Txt("1767"), 7, "T_GR_ADRESS_UNTERBEREICH"))
        myTabs.Add(New MyList(Txt("230"), 8, "T_KAT_ADRESS"))
        myTabs.Add(New MyList(Txt("232"), 9, "T_BLZ"))
        myTabs.Add(New MyList(Txt("231"), 10, "T_BEITRAGTYP"))
        myTabs.Add(New MyList(Txt("237"), 11, "T_STEUERART"))
        myTabs.Add(New MyList(Txt("1012"), 12, "T_BUNDESLAND"))
        myTabs.Add(New MyList(Txt("233"), 13, "T_EIGENTUMSART"))
        myTabs.Add(New MyList(Txt("459"), 14, "T_EINSCHLAGSART"))
        myTabs.Add(New MyList(Txt("1434"), 15, "EINST_REL_POS"))
        myTabs.Add(New MyList(Txt("483"), 16, "T_ERFASSUNGSART"))
        myTabs.Add(New MyList(Txt("507"), 17, "T_FARBE"))
        myTabs.Add(New MyList(Txt("377"), 18, "T_FWJ"))
        myTabs.Add(New MyList(Txt("1087"), 20, "T_GEO_TYP_RELTABLE"))
        myTabs.Add(New MyList(Txt("495"), 21, "T_GKL"))
        myTabs.Add(New MyList(Txt("431"), 22, "T_HABART"))
        myTabs.Add(New MyList(Txt("374"), 23, "T_HOLZART"))
        myTabs.Add(New MyList(Txt("371"), 24, "TSM_HAG_WPV"))
        myTabs.Add(New MyList(Txt("375"), 25, "T_HOLZSORTE"))
        myTabs.Add(New MyList(Txt("372"), 26, "TSM_HSG_WPV"))
        myTabs.Add(New MyList(Txt("503"), 27, "T_KLST"))
        myTabs.Add(New MyList(Txt("617"), 28, "T_LANDKREIS"))
        myTabs.Add(New MyList(Txt("857"), 29, "T_LIEFERART"))
        myTabs.Add(New MyList(Txt("234"), 30, "T_KAT_JOURNAL"))
        myTabs.Add(New MyList(Txt("715"), 31, "T_KAT_WPV"))
        myTabs.Add(New MyList(Txt("577"), 32, "KAUFNR"))
        myTabs.Add(New MyList(Txt("235"), 33, "T_KONTO"))
        myTabs.Add(New MyList(Txt("370"), 34, "T_MASSNAHME"))
        myTabs.Add(New MyList(Txt("712"), 35, "T_MWST"))
        myTabs.Add(New MyList(Txt("379"), 36, "MELDUNGEN"))
        myTabs.Add(New MyList(Txt("367"), 37, "T_ME"))
        myTabs.Add(New MyList(Txt("236"), 38, "T_MITGLIEDSART"))
        myTabs.Add(New MyList(Txt("1088"), 39, "T_MONAT"))
        myTabs.Add(New MyList(Txt("122"), 40, "T_NETTOTAGE"))
        myTabs.Add(New MyList(Txt("368"), 41, "T_NA"))
        myTabs.Add(New MyList(Txt("475"), 42, "T_OBJEKT"))
        myTabs.Add(New MyList(Txt("413"), 43, "ACL"))
        myTabs.Add(New MyList(Txt("471"), 44, "T_PROJEKT"))
        myTabs.Add(New MyList(Txt("700"), 45, "T_RECHNUNGSART"))
        myTabs.Add(New MyList(Txt("3163"), 46, "T_RELTABLE"))
        myTabs.Add(New MyList(Txt("3162"), 47, "T_RELTABLE_TYP"))
        myTabs.Add(New MyList(Txt("515"), 48, "T_RINDENKENNZ"))
        myTabs.Add(New MyList(Txt("463"), 49, "T_RUECKEART"))
        myTabs.Add(New MyList(Txt("499"), 50, "T_STKL"))
        myTabs.Add(New MyList(Txt("802"), 51, "T_TEXTBAUSTEIN"))
        myTabs.Add(New MyList(Txt("239"), 52, "STRINGS"))
        myTabs.Add(New MyList(Txt("1089"), 53, "CONTROLS_TOOLTIP"))
        myTabs.Add(New MyList(Txt("1090"), 55, "T_WAREN_GR"))
        myTabs.Add(New MyList(Txt("238"), 56, "T_ZERT_ART"))
        myTabs.Add(New MyList(Txt("447"), 57, "T_ZUGANGSART"))
        myTabs.Add(New MyList(Txt("803"), 58, "T_ZUSTEXTE"))
        myTabs.Add(New MyList(Txt("1779"), 59, "TSM_GKLG_WPV"))
        myTabs.Add(New MyList(Txt("1804"), 60, "CUSTOM_RIBBON_ADDONS"))
        myTabs.Add(New MyList(Txt("949"), 61, "T_KALAMITAET"))
        myTabs.Add(New MyList(Txt("1082"), 62, "T_GESCHAEFTSFALL"))
        myTabs.Add(New MyList(Txt("2850"), 63, "MODELS"))
        myTabs.Add(New MyList(Txt("2077"), 64, "T_WEGEZUSTAND"))

        myTabs.Add(New MyList(Txt("2277"), 65, "TSM_NAG"))
        myTabs.Add(New MyList(Txt("2561"), 66, "TSM_HAG_FORD"))
        myTabs.Add(New MyList(Txt("2565"), 67, "TSM_HAG_FREE_1"))
        myTabs.Add(New MyList(Txt("2574"), 68, "TSM_HSG_FORD"))
        myTabs.Add(New MyList(Txt("2578"), 69, "TSM_HSG_FREE_1"))
        myTabs.Add(New MyList(Txt("2582"), 70, "TSM_GKLG_FORD"))
        myTabs.Add(New MyList(Txt("2586"), 71, "TSM_GKLG_FREE_1"))
        myTabs.Add(New MyList(Txt("2781"), 72, "TSM_STKLG_FORD"))
        myTabs.Add(New MyList(Txt("2785"), 73, "TSM_STKLG_FREE_1"))
        myTabs.Add(New MyList(Txt("2789"), 74, "TSM_STKLG_WPV"))
        myTabs.Add(New MyList(Txt("2815"), 75, "T_ORTSVERBAND_WBV"))
        ' This caption is a literal string rather than a Txt lookup.
        myTabs.Add(New MyList("Zahlart", 76, "T_ZAHLART"))
        myTabs.Add(New MyList(Txt("3222"), 77, "T_UNZULASSIG_GRUND"))
        myTabs.Add(New MyList(Txt("3312"), 78, "T_WAEHRUNG"))
        myTabs.Add(New MyList(Txt("3721"), 79, "T_AUFTRAG_STATUS"))
        myTabs.Add(New MyList(Txt("3722"), 80, "T_AUFTRAG_PRIORITAT"))
        myTabs.Add(New MyList(Txt("3791"), 81, "T_GEO_TABELLE"))
        myTabs.Add(New MyList(Txt("4022"), 82, "T_LAGERBEREICH"))
        myTabs.Add(New MyList(Txt("4023"), 83, "T_LAGERGRUPPE"))
        myTabs.Add(New MyList(Txt("3971"), 84, "T_LAGER"))
        myTabs.Add(New MyList(Txt("4241"), 85, "T_NEWS_KAT"))
        myTabs.Add(New MyList(Txt("4242"), 86, "T_NEWS_TARGETS"))

        myTabs.Add(New MyList(Txt("924"), 87, "T_GEMEINDE"))
        myTabs.Add(New MyList(Txt("4455"), 88, "T_NATIONEN"))
        myTabs.Add(New MyList(Txt("4483"), 89, "T_AUFTRAGSART"))
        myTabs.Add(New MyList(Txt("4550"), 90, "T_KAT_ADR_ANSPRECH"))
        myTabs.Add(New MyList(Txt("842"), 91, "T_KAT_PREISE"))
        myTabs.Add(New MyList(Txt("4642"), 92, "T_TRANSPORTMITTEL_GR"))
        myTabs.Add(New MyList(Txt("2209"), 93, "T_TRANSPORTMITTEL"))
        myTabs.Add(New MyList(Txt("4701"), 94, "T_HOLZART"))
        myTabs.Add(New MyList(Txt("5040"), 95, "T_HOLZLAGERBEREICH"))
        myTabs.Add(New MyList(Txt("5041"), 96, "T_HOLZLAGERGRUPPE"))

        Return myTabs

    End Function

    ''' <summary>
    ''' The four-argument MyList adds a second table name, pairing each _ELD table with the table of
    ''' the same stem; T_RINDENKENNZ, T_ME and T_ZERT_ART each appear twice as that second name.
    ''' </summary>
    Public Shared Function GetTabeleEldatSmart() As List(Of MyList)
        Dim Txt = JaldeRio.C_GenLocalizer.LoadColString(0, "11,2903,2904,2905,2906,2907,2908,2909,2910,2911,2912,2913,2914,2915,2916,2917,2920", "")

        Dim myTabs = New List(Of MyList)
        myTabs.Add(New MyList(Txt("2903"), 1, "T_RINDENKENNZ_ELD", "T_RINDENKENNZ"))
        myTabs.Add(New MyList(Txt("2904"), 2, "T_EIGENTUMSART_ELD", "T_EIGENTUMSART"))
        myTabs.Add(New MyList(Txt("2905"), 3, "T_ZERT_ART_ELD", "T_ZERT_ART"))
        myTabs.Add(New MyList(Txt("2906"), 4, "T_KALAMITAET_ELD", "T_KALAMITAET"))
        myTabs.Add(New MyList(Txt("2907"), 5, "T_LIEFERART_ELD", "T_LIEFERART"))
        myTabs.Add(New MyList(Txt("2908"), 6, "T_ME_ELD", "T_ME"))
        myTabs.Add(New MyList(Txt("2909"), 7, "T_RINDENKENNZ_DMM_ELD", "T_RINDENKENNZ"))
        myTabs.Add(New MyList(Txt("2910"), 8, "T_HOLZSORTE_ELD", "T_HOLZSORTE"))
        myTabs.Add(New MyList(Txt("2911"), 9, "T_ERFASSUNGSART_ELD", "T_ERFASSUNGSART"))
        myTabs.Add(New MyList(Txt("2912"), 10, "T_GKL_ELD", "T_GKL"))
        myTabs.Add(New MyList(Txt("2913"), 11, "T_KAT_ADRESS_ELD", "T_KAT_ADRESS"))
        myTabs.Add(New MyList(Txt("2914"), 12, "T_HOLZART_ELD", "T_HOLZART"))
        myTabs.Add(New MyList(Txt("2915"), 13, "T_STKL_ELD", "T_STKL"))
        myTabs.Add(New MyList(Txt("2916"), 14, "T_ME_VOLUME_ELD", "T_ME"))
        myTabs.Add(New MyList(Txt("2917"), 15, "T_ZERT_ART_HOLZ_ELD", "T_ZERT_ART"))

        Return myTabs

    End Function

    ''' <summary>
    ''' Numbers 1 to 21 follow the alphabetical order of the table names, with caption keys 3550 to
    ''' 3570 in step.
    ''' </summary>
    Public Shared Function GetTabelePlanung_FBW() As List(Of MyList)
        Dim Txt = JaldeRio.C_GenLocalizer.LoadColString(0, "3550,3551,3552,3553,3554,3555,3556,3557,3558,3559,3560,3561,3562,3563,3564,3565,3566,3567,3568,3569,3570", "")

        Dim myTabs = New List(Of MyList)

        myTabs.Add(New MyList(Txt("3550"), 1, "T_FBW_BESTANDESART"))
        myTabs.Add(New MyList(Txt("3551"), 2, "T_FBW_BETRIEBSART"))
        myTabs.Add(New MyList(Txt("3552"), 3, "T_FBW_BEWIRTSCHAFTUNGSART"))
        myTabs.Add(New MyList(Txt("3553"), 4, "T_FBW_DRINGLICHKEIT"))
        myTabs.Add(New MyList(Txt("3554"), 5, "T_FBW_DURCHMESSERSTUFEN"))
        myTabs.Add(New MyList(Txt("3555"), 6, "T_FBW_ENTSTEHUNGSART"))
        myTabs.Add(New MyList(Txt("3556"), 7, "T_FBW_ERTRAGKLASSE"))
        myTabs.Add(New MyList(Txt("3557"), 8, "T_FBW_HARVESTERBEFAHRBARKEIT"))
        myTabs.Add(New MyList(Txt("3558"), 9, "T_FBW_HIEBSART"))
        myTabs.Add(New MyList(Txt("3559"), 10, "T_FBW_HOEHENSTUFE"))
        myTabs.Add(New MyList(Txt("3560"), 11, "T_FBW_LEISTUNGSART"))
        myTabs.Add(New MyList(Txt("3561"), 12, "T_FBW_LEISTUNGSARTENGRUPPE"))
        myTabs.Add(New MyList(Txt("3562"), 13, "T_FBW_MASSENERMITTLUNG"))
        myTabs.Add(New MyList(Txt("3563"), 14, "T_FBW_MISCHUNGSFORM"))
        myTabs.Add(New MyList(Txt("3564"), 15, "T_FBW_SCHADENSSTUFE"))
        myTabs.Add(New MyList(Txt("3565"), 16, "T_FBW_SCHAFTQUALITAET"))
        myTabs.Add(New MyList(Txt("3566"), 17, "T_FBW_SCHICHT"))
        myTabs.Add(New MyList(Txt("3567"), 18, "T_FBW_STATUS_PLAN"))
        myTabs.Add(New MyList(Txt("3568"), 19, "T_FBW_WUCHSBEZIRK"))
        myTabs.Add(New MyList(Txt("3569"), 20, "T_FBW_WUCHSGEBIET"))
        myTabs.Add(New MyList(Txt("3570"), 21, "T_FBW_WUCHSTEILBEZIRK"))

        Return myTabs

    End Function

    ''' <summary>
    ''' Numbers 1 to 26 run in sequence while the caption keys do not, so each key has to be matched
    ''' to its own table when editing.
    ''' </summary>
    Public Shared Function GetTabelePlanung_OBRINO() As List(Of MyList)
        Dim Txt = JaldeRio.C_GenLocalizer.LoadColString(0, "4078,3145,3147,3047,3049,3044,3445,3455,3448,3444,3454,3460,3456,3446,3447,3449,3042,3087,3084, 3724, 3725, 3726,3727,3728,3729,4207", "")

        Dim myTabs = New List(Of MyList)

        myTabs.Add(New MyList(Txt("3145"), 1, "T_OBRINO_BEFALLSKATEGORIE"))
        myTabs.Add(New MyList(Txt("3147"), 2, "T_OBRINO_BEHANDLUNGSMASSNAHME"))
        myTabs.Add(New MyList(Txt("3047"), 3, "T_OBRINO_DRINGLICHKEIT"))
        myTabs.Add(New MyList(Txt("3049"), 4, "T_OBRINO_MASSNAHMEN"))
        myTabs.Add(New MyList(Txt("3044"), 5, "T_OBRINO_MERKMAL"))
        myTabs.Add(New MyList(Txt("3445"), 6, "T_OBRINO_PFLANZARBEITSSTAND"))
        myTabs.Add(New MyList(Txt("3455"), 7, "T_OBRINO_PFLANZGROESSE"))
        myTabs.Add(New MyList(Txt("3448"), 8, "T_OBRINO_PFLANZPFLEGESTAND"))
        myTabs.Add(New MyList(Txt("3444"), 9, "T_OBRINO_PFLANZSCHUTZ"))
        myTabs.Add(New MyList(Txt("3454"), 10, "T_OBRINO_PFLANZSORTIMENT"))
        myTabs.Add(New MyList(Txt("3460"), 11, "T_OBRINO_PFLANZTYP"))
        myTabs.Add(New MyList(Txt("3456"), 12, "T_OBRINO_PFLANZVERBAND"))
        myTabs.Add(New MyList(Txt("3446"), 13, "T_OBRINO_PFLANZVERBISS"))
        myTabs.Add(New MyList(Txt("3447"), 14, "T_OBRINO_PFLANZVERFAHREN"))
        myTabs.Add(New MyList(Txt("3449"), 15, "T_OBRINO_PFLANZZUSATZ"))
        myTabs.Add(New MyList(Txt("3042"), 16, "T_OBRINO_SCHAEDLING"))
        myTabs.Add(New MyList(Txt("3087"), 17, "T_OBRINO_VERFAHREN"))
        myTabs.Add(New MyList(Txt("3084"), 18, "T_OBRINO_WERKZEUG"))

        myTabs.Add(New MyList(Txt("3724"), 19, "T_OBRINO_SCHUTZOBJEKT"))
        myTabs.Add(New MyList(Txt("3725"), 20, "T_OBRINO_GEFAEHRDUNG"))
        myTabs.Add(New MyList(Txt("3726"), 21, "T_OBRINO_FREIE_MEHRFACHAUSWAHL"))
        myTabs.Add(New MyList(Txt("3727"), 22, "T_OBRINO_PFLANZMARKIERUNG"))
        myTabs.Add(New MyList(Txt("3728"), 23, "T_OBRINO_PFLANZMISCHFORM"))
        myTabs.Add(New MyList(Txt("3729"), 24, "T_OBRINO_PFLANZHERKUNFT"))
        myTabs.Add(New MyList(Txt("4078"), 25, "T_OBRINO_AA_DIENSTLEISTUNGSART"))
        myTabs.Add(New MyList(Txt("4207"), 26, "T_OBRINO_RETTUNGSPUNKTE"))
        Return myTabs

    End Function

    ''' <summary>
    ''' T_OBRINO_MASSNAHMEN is also in the OBRINO list, under a different caption key.
    ''' </summary>
    Public Shared Function GetTabeleSteh() As List(Of MyList)
        Dim Txt = JaldeRio.C_GenLocalizer.LoadColString(0, "1308,1320,4729,4730,4731,4732,4733,4734", "")

        Dim myTabs = New List(Of MyList)

        myTabs.Add(New MyList(Txt("1308"), 1, "T_STEH_WUCHSREGION"))
        myTabs.Add(New MyList(Txt("1320"), 2, "T_STEH_BHD_STUFEN"))
        myTabs.Add(New MyList(Txt("4729"), 3, "TSP_STEH_WR_HA_TARIFNR"))
        myTabs.Add(New MyList(Txt("4730"), 4, "T_OBRINO_MASSNAHMEN"))
        myTabs.Add(New MyList(Txt("4731"), 5, "T_STEH_HS_GR"))
        myTabs.Add(New MyList(Txt("4732"), 6, "TSP_STEH_HS_VERTEILUNG"))
        myTabs.Add(New MyList(Txt("4733"), 7, "TSP_STEH_HS_VERT_GR"))
        myTabs.Add(New MyList(Txt("4734"), 8, "T_VERFAHREN"))

        Return myTabs

    End Function

    ''' <summary>
    ''' Number 11 is not used, and entry 5 points to T_STEH_HS_GR, which also appears in
    ''' GetTabeleSteh.
    ''' </summary>
    Public Shared Function GetTabeleKLR() As List(Of MyList)
        Dim Txt = JaldeRio.C_GenLocalizer.LoadColString(0, "1524,1525,1526,1527,1528,1529,1530,1531,1546,1547,1548,1549,1550,1551,1572", "")

        Dim myTabs = New List(Of MyList)

        myTabs.Add(New MyList(Txt("1524"), 1, "T_KLR_BEREICH"))
        myTabs.Add(New MyList(Txt("1546"), 2, "T_KLR_BETRIEBSNR"))
        myTabs.Add(New MyList(Txt("1547"), 3, "T_KLR_ERLOESGRUPPE"))
        myTabs.Add(New MyList(Txt("1525"), 4, "T_KLR_GRUPPE"))
        myTabs.Add(New MyList(Txt("1526"), 5, "T_STEH_HS_GR"))
        myTabs.Add(New MyList(Txt("1527"), 6, "T_KLR_KOSTENART"))
        myTabs.Add(New MyList(Txt("1548"), 7, "T_KLR_KOSTENFAKTOR"))
        myTabs.Add(New MyList(Txt("1528"), 8, "T_KLR_KOSTENTRAEGER"))
        myTabs.Add(New MyList(Txt("1529"), 9, "T_KLR_LOHNARTEN"))
        myTabs.Add(New MyList(Txt("1549"), 10, "T_KLR_MITARBEIT_FUNKT"))
        myTabs.Add(New MyList(Txt("1572"), 12, "TSM_KLR_SOLLSTUNDEN"))
        myTabs.Add(New MyList(Txt("1551"), 13, "T_KLR_STUNDENFAKTOR"))
        myTabs.Add(New MyList(Txt("1530"), 14, "T_KLR_TAETIGKEIT"))
        myTabs.Add(New MyList(Txt("1531"), 15, "T_KLR_ZAHLART"))

        Return myTabs

    End Function

    Public Shared Function GetTabeleTSP() As List(Of MyList)
        Dim Txt = JaldeRio.C_GenLocalizer.LoadColString(0, "873,874,2023,2024,2590,2773,2873,3498,4334,4335,4336,4337,4338,4339,4340,4341,4342,4343,4344", "")

        Dim myTabs = New List(Of MyList)

        myTabs.Add(New MyList(Txt("874"), 1, "TSP_ERFASSART_ME"))
        myTabs.Add(New MyList(Txt("4334"), 2, "TSP_ERFASSART_RINDENKZ"))
        myTabs.Add(New MyList(Txt("4335"), 3, "TSP_ERFASSART_HS"))
        myTabs.Add(New MyList(Txt("4344"), 4, "TSP_HS_HA"))
        myTabs.Add(New MyList(Txt("4336"), 5, "TSP_HS_GKL"))
        myTabs.Add(New MyList(Txt("4337"), 6, "TSP_HS_STKL"))
        myTabs.Add(New MyList(Txt("4338"), 7, "TSP_PLZ_ORT"))
        myTabs.Add(New MyList(Txt("4339"), 8, "TSP_RINDENABZUG"))
        myTabs.Add(New MyList(Txt("873"), 9, "TSP_UFAKT"))
        myTabs.Add(New MyList(Txt("4340"), 10, "TSP_UFAKT_MWH"))
        myTabs.Add(New MyList(Txt("4342"), 11, "TSP_LAENGENSORTE"))

        ' Entries 12, 13 and 15 have an empty table name.
        myTabs.Add(New MyList(Txt("2023"), 12, ""))
        myTabs.Add(New MyList(Txt("2024"), 13, ""))

        myTabs.Add(New MyList(Txt("2590"), 14, "TSP_T_KAT_ADRESS_JALVEVIA_ADRESS"))

        myTabs.Add(New MyList(Txt("2773"), 15, ""))
        myTabs.Add(New MyList(Txt("2873"), 16, "TSP_TRANSPORTMITTEL_HOLZART_MENGE"))
        myTabs.Add(New MyList(Txt("4343"), 17, "TSP_KURS_WAEHRUNG"))
        myTabs.Add(New MyList(Txt("4341"), 19, "TSP_UFAKT_TRANSP"))

        ' Entry 18 is added last, and only when option INCOTERM_MATRIX is non-zero, so the list is
        ' not in number order and may lack 18.
        If C_ObneZoGenDLL.OptionenGetNumber("INCOTERM_MATRIX") <> 0 Then
            myTabs.Add(New MyList(Txt("3498"), 18, "TSP_LIEFERART_KAT_ADRESS_INC_MATRIX"))
        End If

        Return myTabs

    End Function

    ''' <summary>
    ''' The numbers follow the list order while the caption keys do not: 3216 and 3217 come before
    ''' 3215.
    ''' </summary>
    Public Shared Function GetTabeleFoerderug() As List(Of MyList)
        Dim Txt = JaldeRio.C_GenLocalizer.LoadColString(0, "3213,3214,3215,3216,3217", "")

        Dim myTabs = New List(Of MyList)
        myTabs.Add(New MyList(Txt("3213"), 1, "T_FOERDER_BEREICH"))
        myTabs.Add(New MyList(Txt("3214"), 2, "T_FOERDER_KATEGORIE"))
        myTabs.Add(New MyList(Txt("3216"), 3, "T_FOERDER_LEISTUNGSBEREICH"))
        myTabs.Add(New MyList(Txt("3217"), 4, "T_FOERDER_MASSNAHME"))
        myTabs.Add(New MyList(Txt("3215"), 5, "T_FOERDER_LEISTUNGEN"))
        Return myTabs

    End Function

End Class
