Imports System.Math
Imports WfpNGgen

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraBars.Ribbon
Imports System.Net.Mail
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.Pdf
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DorlaVex
Imports System.IO.Compression
Imports System.DirectoryServices
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraGrid.Columns.GridColumn
Imports DevExpress.XtraPdfViewer
Imports CylaRa

Partial Public Class C_Rech

    '''	<summary>
    ''' 	Speziell für Holz und Cust.-Dispo Zuschneide Rechnungsposition!!!
    '''   IDRechKopf übergeben!!!
    ''' 	In der IDRechKopf Tabelle ist in der Spalte <para> 
    ''' 	<c>CONFIG_HOLZ_CUST</c>
    ''' 	 </para>
    ''' 	eingetragen welche Spalten der RECH_HDS zusammengefasst (summiert) werden sollen
    ''' 	.<para>
    ''' 	Das Format ist <c>CONFIG_HOLZ_CUST</c> 
    ''' 	+ Hochkommata + <c>AuswahlAuswertungSumme</c> 
    ''' 	+ Hochkommata + <c>GroupLevel</c>
    ''' 	</para><para>
    ''' 	<c>CONFIG_HOLZ_CUST</c> = (<c>IDRechHDs</c>[;<c>IDRechHDs</c>]...)<br/>
    ''' 	<c>AuswahlAuswertungSumme</c> = summiert die Spalten, die mit ja gekennzeichnet sind<br/>
    ''' 	<c>GroupLevel</c> =X gibt die Anzahl der Spalten an (aufsteigend) die gruppiert werden sollen. 
    ''' Über GroupLevel wird eine Subgruppe gebildet. Beim übergang des Wertes der Spalte <c>GroupLevel</c>  
    ''' werden die Werte summiert (Summe behält Formatierung) und als neue Zeile (Rows each Groupe-Level)<br/>
    ''' 	</para><para>
    ''' 	Beispiel: <c>1;2|1|2</c>
    ''' 	</para>
    ''' 	.<para>
    ''' 	Die Daten werden als DataTable zurückgegeben.
    ''' 	</para>
    ''' </summary>
    Shared Function GenHolzDtZusTable(pIdRechKopf As Integer) As DataTable
        Dim strCustCfg As String = ""
        Dim params As String()
        Dim strIDRechHds = ""
        Dim SumDoIt As Boolean = True
        Dim GroupLevel As Integer = 0
        Dim dt0 As DataTable
        Dim strCfg As String

        dt0 = DorlaVex.C_Data.Table("SELECT CONFIG_HOLZ_CUST FROM RECH_KOPF WHERE IST_HOLZ_CUST = 1 AND ID = " & pIdRechKopf)
        If dt0.Rows.Count > 0 Then
            strCustCfg = Trim(dt0.Rows(0)(0).ToString)
        End If
        dt0 = Nothing

        If strCustCfg = "" Then
            Return New DataTable
        End If
        'Da haben wir die Einträge im Feld CONFIG_HOLZ_CUST
        params = Split(strCustCfg, "|")
        ' Pads the array to three entries so a config like "1;2" with no "|" parts can still be
        ' read; missing entries stay Nothing and any parts after the third are dropped.
        ReDim Preserve params(2)

        'params(0)= "1;2" zusammenfassende RECH_HDS_IDs, 
        'params(1)= "1", summiert, Auswertung oder nicht
        'params(2)= "1" Gruppierungs-Level
        If Not IsNothing(params(0)) Then
            strIDRechHds = params(0) 'Zusammenfassende Spaltennummern
        End If
        If Not IsNothing(params(1)) Then
            SumDoIt = params(1) = "1" 'somieren ja/nein
        End If
        If Not IsNothing(params(2)) Then
            ' The leading "0" turns an empty part into 0 before the implicit conversion to
            ' Integer, e.g. "2" becomes "02", which is 2.
            GroupLevel = "0" & params(2) 'Gruppierungsebene (1,2,...)
        End If

        If strIDRechHds = "" Then
            Return New DataTable
        End If

        params = Split(strIDRechHds, ";") 'Die Spalten sind mit ; getrennt
        'jetzt haben wir die Spaltennummern der zu konsolidierenden Spalten

        Dim TmpArrLi As New ArrayList

        For i As Integer = 0 To params.Length - 1
            TmpArrLi.Add(params(i))
        Next

        Dim strFr = MidetorNGgen.C_Gen.GetFrom(C_Gen.TypGen("RECH_HDS"), 39, "")
        Dim strSql As String = ""
        Dim strSqlOrder As String = ""
        Dim arrSumForColId As New ArrayList
        Dim arrSumOK As New ArrayList
        Dim arrIsColEmpty As New ArrayList
        Dim str As String
        For i = 0 To TmpArrLi.Count - 1
            str = ""
            Dim strColRp As String = C_Gen.GetColumn(C_Gen.TypGen("RECH_HDS"), TmpArrLi(i), False, False, str)
            Dim strColRm As String = C_Gen.GetColumn(C_Gen.TypGen("RECH_HDS"), TmpArrLi(i), True, False, str)
            strSql = strSql & IIf(strSql = "", "", ",") & strColRp & String.Format(" AS [COLID_{0}]", TmpArrLi(i))
            arrIsColEmpty.Add(str) 'für richtige Art der Summierung
            strFr = C_Gen.GetFrom(C_Gen.TypGen("RECH_HDS"), TmpArrLi(i), strFr)

            ' A column counts as summable only if its aggregate expression starts with a single
            ' SUM( and has no COUNT, MIN or MAX; those get False here, and all others are grouping
            ' columns and get True.
            If Mid(strColRm, 1, 4) = "SUM(" And
                InStr(strColRm, "SUM(") = InStrRev(strColRm, "SUM(") And
                InStr(strColRm, "COUNT(") = 0 And
                InStr(strColRm, "MIN(") = 0 And
                InStr(strColRm, "MAX(") = 0 Then
                arrSumForColId.Add(False) 'Summierung tut es nicht - wird in Braces geschrieben (...)
            Else
                arrSumForColId.Add(True) 'Summierung tut es - richtige Platz anstellen!
            End If
            arrSumOK.Add(C_Gen.GetColumn(C_Gen.TypGen("RECH_HDS"), TmpArrLi(i), True, True, "") <> "") 'True wenn Der Wert nicht ABZ
            'Das ist für die summarische Zeile am Ende der Konsolidierung
            If arrSumForColId(arrSumForColId.Count - 1) Then
                ' Grouping columns are sorted by their position in the select list, so equal
                ' values sit next to each other and a change to the next row marks a group
                ' boundary.
                strSqlOrder = strSqlOrder & IIf(strSqlOrder = "", "", ",") & i + 1
            End If
        Next

        Dim strFrHab As String = "(" &
                   "SELECT RECH_HOLZ_HAB.ID_HAB FROM RECH_KOPF LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = " &
                   "RECH_KOPF.ID WHERE RECH_KOPF.ID = " & pIdRechKopf & ") TMP " &
                   "INNER JOIN HAB ON HAB.ID = TMP.ID_HAB INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF"

        ' The base FROM text for 39 must appear word for word in strFr, or this replacement does
        ' nothing and the query is not limited to this invoice.
        strFr = Replace(strFr, MidetorNGgen.C_Gen.GetFrom(C_Gen.TypGen("RECH_HDS"), 39, ""), strFrHab)
        ' These two columns come after the configured ones, so index j in dtTmp matches position j
        ' in TmpArrLi.
        strSql = strSql & IIf(strSql = "", "", ",") & " CAST(0 as int) AS LEVELOFGROUP,CAST(TMP.ID_HAB As nvarchar(20)) AS WRITEID "

        strCfg = "SELECT " & strSql & " FROM " & strFr & IIf(strSqlOrder = "", "", " ORDER BY " & strSqlOrder)

        'Jetzt die Daten abholen
        Dim Dt0b As New DataTable
        Dim Dt0c As New DataTable


        Dim strWrite As String = ""

        Dim dtTmp = DorlaVex.C_Data.Table(strCfg)
        'jetzt die Spalten zuweisen
        For iCol = 0 To dtTmp.Columns.Count - 1
            Dt0b.Columns.Add(dtTmp.Columns(iCol).ColumnName, dtTmp.Columns(iCol).DataType)
            Dt0c.Columns.Add(dtTmp.Columns(iCol).ColumnName, dtTmp.Columns(iCol).DataType) 'die Besonderheit
        Next

        ' There are GroupLevel + 2 running-sum rows: row 0 for the next detail row, rows 1 to
        ' GroupLevel for the subtotals and the last for the grand total. For example, GroupLevel 2
        ' gives 4 rows.
        For i = 0 To GroupLevel + 1 'die Rowns die Summiert werden !!!!!
            Dt0c.Rows.Add(Dt0c.NewRow)
        Next

        Dim newRow As DataRow

        For i = 0 To dtTmp.Rows.Count - 1
            Dim id As Integer = -1
            For j As Integer = 0 To arrSumForColId.Count - 1
                If arrSumForColId(j) = False Then
                    If Not (IsDBNull(dtTmp.Rows(i)(j))) Then
                        ' Without summing, each source row is written as it is, so row 0 is not
                        ' filled.
                        For k As Integer = IIf(SumDoIt, 0, 1) To Dt0c.Rows.Count - 1
                            If IsDBNull(Dt0c.Rows(k)(j)) Then
                                Dt0c.Rows(k)(j) = dtTmp.Rows(i)(j)
                            Else
                                Dt0c.Rows(k)(j) = Dt0c.Rows(k)(j) + dtTmp.Rows(i)(j)
                            End If
                        Next
                    End If
                Else
                    ' id becomes the position of the first grouping column whose value changes at
                    ' the next row, counting a switch to or from null. On the last row it is the
                    ' first grouping column. At -1 the row is merged into a later output row.
                    If id = -1 Then
                        If i = dtTmp.Rows.Count - 1 Then
                            id = j
                        Else
                            If Not (IsDBNull(dtTmp.Rows(i)(j))) And IsDBNull(dtTmp.Rows(i + 1)(j)) Then
                                'bis hierher gehören die Gleichen Werte damit summiert werden kann
                                id = j
                            ElseIf IsDBNull(dtTmp.Rows(i)(j)) And Not (IsDBNull(dtTmp.Rows(i + 1)(j))) Then
                                id = j
                            ElseIf Not (IsDBNull(dtTmp.Rows(i)(j))) AndAlso Not IsDBNull(dtTmp.Rows(i + 1)(j)) AndAlso dtTmp.Rows(i)(j) <> dtTmp.Rows(i + 1)(j) Then
                                id = j
                            End If
                        End If
                    End If
                End If
            Next
            ' HAB ids of all merged source rows are collected until a row is written.
            strWrite = strWrite & IIf(strWrite = "", "", ",") & dtTmp.Rows(i)("WRITEID").ToString
            If SumDoIt = False Or id >= 0 Then
                'jetzt die neue Daten
                newRow = Dt0b.NewRow
                For j As Integer = 0 To arrSumForColId.Count - 1
                    ' When GetColumn flagged the column through its last argument, the value is
                    ' computed again with the aggregate over the collected HAB ids instead of
                    ' added up here.
                    If SumDoIt = True AndAlso arrSumForColId(j) = False AndAlso arrIsColEmpty(j) = True Then
                        Dim dt01 As DataTable = DorlaVex.C_Data.Table("SELECT " & C_Gen.GetColumn(C_Gen.TypGen("RECH_HDS"), TmpArrLi(j), True, False, "") & " FROM " & C_Gen.GetFrom(C_Gen.TypGen("RECH_HDS"), TmpArrLi(j), "") & " WHERE HAB.ID IN (" & strWrite & ")")
                        If dt01.Rows.Count > 0 Then
                            newRow(j) = dt01.Rows(0)(0)
                        End If
                        dt01 = Nothing
                    Else
                        If SumDoIt = False Or arrSumForColId(j) = True Then
                            newRow(j) = dtTmp.Rows(i)(j)
                        Else
                            newRow(j) = Dt0c.Rows(0)(j)
                            ' The sum is cleared so the next output row starts from empty.
                            Dt0c.Rows(0)(j) = DBNull.Value
                        End If
                    End If
                Next
                newRow("WRITEID") = strWrite
                newRow("LEVELOFGROUP") = 0
                Dt0b.Rows.Add(newRow)
                strWrite = ""

                ' One subtotal row for each level from id + 1 to GroupLevel. For example,
                ' GroupLevel 2 and id 0 give rows for levels 1 and 2.
                If id <> -1 And id <= GroupLevel Then
                    'New Row zusammen stellen (Gruppensumme)
                    For j As Integer = id To GroupLevel - 1
                        newRow = Dt0b.NewRow
                        For k As Integer = 0 To arrSumForColId.Count - 1
                            str = Dt0c.Columns(k).ColumnName
                            If arrSumForColId(k) = True Then
                                ' Only grouping columns up to this level are copied as labels; the
                                ' deeper ones stay empty.
                                If k <= j Then
                                    newRow(k) = dtTmp.Rows(i)(k) 'Keine Spalten (Die Vor/Nach-Spalten) zuordnen
                                End If
                            Else
                                newRow(k) = Dt0c.Rows(j + 1)(k) 'OK, die Spalte mit Summe zuordnen und Löschen
                                Dt0c.Rows(j + 1)(k) = DBNull.Value
                            End If
                        Next
                        newRow("LEVELOFGROUP") = j + 1
                        Dt0b.Rows.Add(newRow)
                    Next
                End If
            End If
        Next

        ' The grand total is added only if at least one row was written; LEVELOFGROUP -1 marks it.
        If Not (Dt0b.Rows.Count = 0) Then
            'Das dt0c enthält Die Angaben vom letzten Record
            newRow = Dt0b.NewRow
            For i = 0 To arrSumForColId.Count - 1
                str = Dt0c.Columns(i).ColumnName
                If Not (arrSumForColId(i) = True) Then
                    newRow(i) = Dt0c.Rows(GroupLevel + 1)(i) 'OK, die Spalte mit Summe zuordnen und Löschen
                    Dt0c.Rows(GroupLevel + 1)(i) = DBNull.Value
                End If
            Next
            newRow("LEVELOFGROUP") = -1
            Dt0b.Rows.Add(newRow)
        End If

        dtTmp = Nothing
        Return Dt0b

    End Function
End Class
