' Builds SQL text and number format strings for grid lists. SQLAdr, SqlWarenKatalog and SQLWPV
' share one pattern: matching IDs are first stored in session temp tables, a final SELECT is
' filtered through them, and DROP statements close the script. Because # tables only live for the
' session that created them, each returned script has to run as one batch on one connection.
' GetFormat maps the format code that GetColumn reports to a display format, and
' GetDT_ZeitErfas_MitarbeiterUbersicht loads a stored procedure result into a DataTable.
Imports System.Data.Common
Imports Microsoft.Data.SqlClient
Imports LanviVo

Namespace WfpNGgen
Partial Public Class C_GenOld

    ''' <summary>
    ''' Returns a numeric display format for column pId of list type pTyp, or "" for none.
    ''' </summary>
    Public Shared Function GetFormat(ByVal pTyp As String, ByVal pId As Integer) As String
        GetFormat = ""

        ' The function's own return variable is passed as the last argument, so whatever it holds
        ' after GetColumn is the code that the Select below maps.
        Dim pColumn As String = GetColumn(pTyp, pId, False, False, GetFormat)

        ' "0F" becomes "", "0x" becomes "0", and the decimal patterns from "0.0" to "0.0000000",
        ' "" and any unlisted code are returned as they are.
        Select Case GetFormat
            Case ""
            Case "0F"
                GetFormat = ""
            Case "0x"
                GetFormat = "0"

            ' The result is "0" whether or not the column name ends in ".ID".
            Case "0"
                If Right(pColumn, 3) = ".ID" Then
                    GetFormat = "0"
                Else
                    GetFormat = "0"
                End If

            Case "0.0"
            Case "0.00"
            Case "0.000"
            Case "0.0000"
            Case "0.00000"
            Case "0.000000"
            Case "0.0000000"

        End Select

    End Function

    ''' <summary>
    ''' Returns an address query script; empty pStrSelect and pStrFrom default to ADR.ID and ADR.
    ''' </summary>
    Public Shared Function SQLAdr(ByVal pStrSelect As String, ByVal pStrFrom As String, ByVal pStrWhere As String, ByVal pFullText As String) As String
        Dim pStrGroupBy As String = ""

        '0.Columns
        Dim pColumns() As String = Split(pStrSelect, ",")
        For i = 0 To pColumns.Length - 1
            Dim pColumn As String = Trim(pColumns(i))
            ' Removes an alias so the column can be used in GROUP BY. InStrRev gives a 1-based
            ' position, so for "ADR.NAME AS N" it returns 9 and Substring(0, 9) keeps "ADR.NAME "
            ' with its trailing space. An empty pStrSelect splits into one empty piece and leaves
            ' pStrGroupBy empty.
            If InStrRev(pColumn, " AS ", -1) > 0 Then
                pColumn = pColumn.Substring(0, InStrRev(pColumn, " AS ", -1))
            End If
            pStrGroupBy &= IIf(pStrGroupBy = "", "", " , ") & pColumn
        Next

        ' The term is embedded as a CONTAINS prefix search '"term*"', so single quotes are doubled
        ' and double quotes become spaces; for example O'Brien becomes '"O''Brien*"'.
        If C_SharedData.isFullTextInstalled = False Then pFullText = ""
        If pFullText <> "" Then pFullText = pFullText.Replace("'", "''").Replace("""", " ")

        '1. WHERE
        Dim pSQL As String = ""
        If pStrWhere <> "" Then
            ' Stage 1 collects the distinct ADR IDs that match the caller's WHERE into #TT_ID,
            ' which the later stages filter on.
            pSQL = "Select ADR.ID INTO #TT_ID FROM " & IIf(pStrFrom = "", "ADR", pStrFrom) & " WHERE " & pStrWhere & _
                   "   GROUP BY ADR.ID "
        End If

        If pFullText <> "" Then
            ' A full-text hit in either ADR or ADR_JOURNAL counts. When a WHERE is given, both
            ' searches are limited to the IDs already in #TT_ID.
            pSQL &= IIf(pSQL = "", "", vbNewLine) &
                    "Select ID INTO #TT_ID_ADR FROM ADR WHERE " & IIf(pStrWhere = "", "", "ID In (Select ID FROM #TT_ID) And ") & "CONTAINS(ADR.*,'""" & pFullText & "*""') " & vbNewLine &
                    "SELECT ID_ADR INTO #TT_ID_ADR_JOURNAL FROM ADR_JOURNAL WHERE " & IIf(pStrWhere = "", "", "ID_ADR IN (SELECT ID FROM #TT_ID) AND ") & "CONTAINS(ADR_JOURNAL.*,'""" & pFullText & "*""')"
        End If

        pSQL &= IIf(pSQL = "", "", vbNewLine) &
                "SELECT " & IIf(pStrSelect = "", "ADR.ID", pStrSelect) & vbNewLine &
                " FROM " & IIf(pStrFrom = "", "ADR", pStrFrom)
        ' With no filter the SELECT stays unfiltered. With WHERE only, GROUP BY over every
        ' selected column collapses duplicate rows from joins. With full text, pStrWhere is
        ' applied again on the outer query, without GROUP BY.
        If pStrWhere = "" And pFullText = "" Then

        ElseIf pStrWhere <> "" And pFullText = "" Then
            pSQL &= vbNewLine &
                    " WHERE ADR.ID IN (SELECT ID FROM #TT_ID) GROUP BY " & IIf(pStrGroupBy = "", "ADR.ID", pStrGroupBy)
        Else
            pSQL &= vbNewLine &
                    " WHERE " &
                    IIf(pStrWhere = "", "", "ADR.ID IN (SELECT ID FROM #TT_ID) AND ") &
                    "(ADR.ID IN (SELECT ID FROM #TT_ID_ADR) OR ADR.ID IN (SELECT ID_ADR FROM #TT_ID_ADR_JOURNAL)) " &
                    IIf(pStrWhere = "", "", " AND " & pStrWhere)
        End If

        ' The DROP conditions match the conditions under which each temp table was created, so
        ' only tables that exist are dropped.
        pSQL &= IIf(pStrWhere = "", "", vbNewLine & "DROP TABLE #TT_ID") & _
                IIf(pFullText = "", "", vbNewLine & "DROP TABLE #TT_ID_ADR") & _
                IIf(pFullText = "", "", vbNewLine & "DROP TABLE #TT_ID_ADR_JOURNAL")

        SQLAdr = pSQL
    End Function
    ''' <summary>
    ''' Same scheme as SQLAdr for WARENKATALOG, with a single full-text table over WARENKATALOG
    ''' itself.
    ''' </summary>
    Public Shared Function SqlWarenKatalog(ByVal pStrSelect As String, ByVal pStrFrom As String, ByVal pStrWhere As String, ByVal pFullText As String) As String
        Dim pSQL As String = ""
        Dim pStrGroupBy As String = ""

        '0.Columns
        Dim pColumns() As String = Split(pStrSelect, ",")
        For i = 0 To pColumns.Length - 1
            Dim pColumn As String = Trim(pColumns(i))
            If InStrRev(pColumn, " AS ", -1) > 0 Then
                pColumn = pColumn.Substring(0, InStrRev(pColumn, " AS ", -1))
            End If
            pStrGroupBy &= IIf(pStrGroupBy = "", "", " , ") & pColumn
        Next


        If C_SharedData.isFullTextInstalled = False Then pFullText = ""
        If pFullText <> "" Then pFullText = pFullText.Replace("'", "''").Replace("""", " ")

        '1. WHERE
        If pStrWhere <> "" Then
            pSQL = "SELECT WARENKATALOG.ID INTO #TT_ID FROM " & IIf(pStrFrom = "", "WARENKATALOG", pStrFrom) & " WHERE " & pStrWhere & _
                   " GROUP BY WARENKATALOG.ID "
        End If

        If pFullText <> "" Then
            pSQL &= IIf(pSQL = "", "", vbNewLine) &
            "SELECT ID INTO #TT_ID_WARENKATALOG FROM WARENKATALOG WHERE " & IIf(pStrWhere = "", "", "ID IN (SELECT ID FROM #TT_ID) AND ") & "CONTAINS(WARENKATALOG.*,'""" & pFullText & "*""')"
        End If

        pSQL &= IIf(pSQL = "", "", vbNewLine) &
        "SELECT " & IIf(pStrSelect = "", "WARENKATALOG.ID", pStrSelect) & vbNewLine &
        " FROM " & IIf(pStrFrom = "", "WARENKATALOG", pStrFrom)

        If pStrWhere = "" And pFullText = "" Then

        ElseIf pStrWhere <> "" And pFullText = "" Then
            pSQL &= vbNewLine &
                    " WHERE WARENKATALOG.ID IN (SELECT ID FROM #TT_ID) GROUP BY " & IIf(pStrGroupBy = "", "WARENKATALOG.ID", pStrGroupBy)
        Else
            pSQL &= vbNewLine &
                    " WHERE " & IIf(pStrWhere = "", "", "WARENKATALOG.ID IN (SELECT ID FROM #TT_ID) AND ") &
                    "WARENKATALOG.ID IN (SELECT ID FROM #TT_ID_WARENKATALOG)  " &
                    IIf(pStrWhere = "", "", " AND " & pStrWhere)
        End If

        pSQL &= IIf(pStrWhere = "", "", vbNewLine & "DROP TABLE #TT_ID") & _
                IIf(pFullText = "", "", vbNewLine & "DROP TABLE #TT_ID_WARENKATALOG")

        SqlWarenKatalog = pSQL

    End Function

    ''' <summary>
    ''' Runs cust_wfp_UebersichtMitarbeiter with the date range and the current C_SharedData.ID_ACL.
    ''' </summary>
    Public Shared Function GetDT_ZeitErfas_MitarbeiterUbersicht(ByVal pDateFrom As Date, ByVal pDateTO As Date) As DataTable
        Dim dTable As New DataTable

        Dim pSql As String = "cust_wfp_UebersichtMitarbeiter"

        Try
            dTable = DorlaVex.C_Data.Table(pSql, {DorlaVex.C_Data.ParBindDate("dateVon", pDateFrom), DorlaVex.C_Data.ParBindDate("dateBis", pDateTO), DorlaVex.C_Data.ParBindInt32("idACL", C_SharedData.ID_ACL)})
        Catch ex As Exception
            ' After the message box, the empty DataTable created above is returned, so callers get
            ' no rows rather than an exception.
            LanviVo.C_MssgBox.ucMssgBox("Fehler: " & ex.Message & vbNewLine & vbNewLine & "Command: " & pSql, ucMssgBoxTyp.Critical, "", "")
        End Try

        Return dTable

    End Function

    ''' <summary>
    ''' Like SQLAdr but for WPV_KOPF: no GROUP BY is built, and in the full-text case pStrWhere only
    ''' narrows through #TT_ID instead of being repeated on the outer query.
    ''' </summary>
    Public Shared Function SQLWPV(ByVal pStrSelect As String, ByVal pStrFrom As String, ByVal pStrWhere As String, ByVal pFullText As String) As String

        If C_SharedData.isFullTextInstalled = False Then pFullText = ""
        If pFullText <> "" Then pFullText = pFullText.Replace("'", "''").Replace("""", " ")

        '1. WHERE
        Dim pSQL As String = ""
        If pStrWhere <> "" Then
            pSQL = "SELECT WPV_KOPF.ID INTO #TT_ID FROM " & IIf(pStrFrom = "", "WPV_KOPF", pStrFrom) & " WHERE " & pStrWhere
        End If

        If pFullText <> "" Then
            ' A WPV_KOPF header matches if the term is found in the header, in its WPV_NACHWEIS or
            ' WPV_PLAN rows, or in the T_MASSNAHME row that these rows reference. The latter two
            ' tables store ID_WPV_KOPF so they can be matched back to headers.
            pSQL &= IIf(pSQL = "", "", vbNewLine) &
                            "SELECT WPV_KOPF.ID INTO #TT_ID_WPV_KOPF FROM WPV_KOPF WHERE " & IIf(pStrWhere = "", "", "WPV_KOPF.ID IN (SELECT #TT_ID.ID FROM #TT_ID) AND ") & "CONTAINS(WPV_KOPF.*,'""" & pFullText & "*""') " & vbNewLine &
                            "SELECT WPV_NACHWEIS.ID_WPV_KOPF INTO #TT_ID_WPV_NACHWEIS FROM WPV_NACHWEIS LEFT JOIN T_MASSNAHME ON T_MASSNAHME.ID = WPV_NACHWEIS.ID_T_MASSNAHME WHERE " & IIf(pStrWhere = "", "", "WPV_NACHWEIS.ID_WPV_KOPF IN (SELECT #TT_ID.ID FROM #TT_ID) AND ") & "CONTAINS(WPV_NACHWEIS.*,'""" & pFullText & "*""') OR CONTAINS(T_MASSNAHME.*,'""" & pFullText & "*""')" & vbNewLine &
                            "SELECT WPV_PLAN.ID_WPV_KOPF INTO #TT_ID_WPV_PLAN FROM WPV_PLAN LEFT JOIN T_MASSNAHME ON T_MASSNAHME.ID = WPV_PLAN.ID_T_MASSNAHME WHERE " & IIf(pStrWhere = "", "", "WPV_PLAN.ID_WPV_KOPF IN (SELECT #TT_ID.ID FROM #TT_ID) AND ") & "CONTAINS(WPV_PLAN.*,'""" & pFullText & "*""') OR CONTAINS(T_MASSNAHME.*,'""" & pFullText & "*""')"

        End If

        pSQL &= IIf(pSQL = "", "", vbNewLine) & _
                     "SELECT " & IIf(pStrSelect = "", "WPV_KOPF.ID", pStrSelect) & vbNewLine & _
                     " FROM " & IIf(pStrFrom = "", "WPV_KOPF", pStrFrom)

        If pStrWhere = "" And pFullText = "" Then

        ElseIf pStrWhere <> "" And pFullText = "" Then
            pSQL &= vbNewLine &
                        " WHERE WPV_KOPF.ID IN (SELECT #TT_ID.ID FROM #TT_ID)"
        Else
            ' The three temp tables are combined with OR, so a hit in any one of them keeps the
            ' header.
            pSQL &= vbNewLine &
                        " WHERE " & IIf(pStrWhere = "", "", "WPV_KOPF.ID IN (SELECT ID FROM #TT_ID) AND ") &
                        " (WPV_KOPF.ID IN (SELECT #TT_ID_WPV_KOPF.ID FROM #TT_ID_WPV_KOPF) OR WPV_KOPF.ID IN (SELECT #TT_ID_WPV_NACHWEIS.ID_WPV_KOPF FROM #TT_ID_WPV_NACHWEIS) OR WPV_KOPF.ID IN (SELECT #TT_ID_WPV_PLAN.ID_WPV_KOPF FROM #TT_ID_WPV_PLAN))"
        End If

        pSQL &= IIf(pStrWhere = "", "", vbNewLine & "DROP TABLE #TT_ID") & _
                 IIf(pFullText = "", "", vbNewLine & "DROP TABLE #TT_ID_WPV_KOPF") & _
                 IIf(pFullText = "", "", vbNewLine & "DROP TABLE #TT_ID_WPV_NACHWEIS") & _
                 IIf(pFullText = "", "", vbNewLine & "DROP TABLE #TT_ID_WPV_PLAN")

        SQLWPV = pSQL

    End Function

End Class
End Namespace
