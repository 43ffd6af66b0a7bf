' Rebuilds the HAB sorting rows that belong to one mantel, under the same HAB head as a source HAB
' row, scaling piece counts and volume from the mantel's own totals to a requested piece count.
' Existing HAB rows linked to the mantel are reused in ascending ID order, and new ones are
' created through the wfp_HAB_INS procedure only once those run out. Any linked rows left unused
' at the end are deleted together with their HAB_ZUSATZ and HAB_RECH_DATA rows. Each written row
' receives the grouped wood data, the computed quantities and unit factors, and every other HAB
' and HAB_ZUSATZ column copied from the source row.
Imports Microsoft.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraLayout
Imports LanviVo
Imports ValvaLia
Imports ObraBex
Imports WfpControls
Imports DorlaVex

Partial Public Class c_hab


    ''' <summary>
    ''' pdStuck is the target total piece count spread over the mantel groups, pMengeRundungEinzel
    ''' is the number of decimals used when formatting volumes, and pTrocken is passed unchanged to
    ''' the unit factor calculations.
    ''' </summary>
    Public Shared Sub MantelWriteGroups(pIdMantel As Integer, pIdSourceHAB As Integer, pTrocken As String, pdStuck As Double, pMengeRundungEinzel As Byte)
        Dim iIdHabKopf As Integer

        Dim dtMantel As DataTable
        Dim dtCommand As DataTable
        Dim cHab As New WfpTimber.TimberCalculator

        Dim sBefehl As String
        Dim cParams() As SqlParameter

        Dim iStk As Integer()
        Dim iIdTMe As Integer
        Dim eUfaktMantel As c_HAB_UFakt
        Dim dAtto As Double
        Dim dSumStk As Double
        Dim iMaxIndex As Integer
        Dim iSumStk As Integer
        Dim lDbIdHab As ArrayList
        Dim sSqlFieldsHab As String
        Dim sSqlFieldsHabZusatz As String

        Dim sUfakt As String
        Dim sMenge As String
        Dim dSumKub As Double

        Dim iIndex As Integer
        Dim dKub As Double

        Dim sIdHab As String
        Dim sMengeResult As String
        Dim sAttoResult As String
        Dim sStkl As String
        Dim dDm As String


        ' The head is taken from the source row, so that row must exist or Rows(0) fails on the
        ' empty result.
        iIdHabKopf = DorlaVex.C_Data.Table("SELECT ID_HAB_KOPF FROM HAB WHERE ID = " & pIdSourceHAB).Rows(0).Item("ID_HAB_KOPF")

        lDbIdHab = New ArrayList

        ' alle bestehenden HAB Sortimente von Mantel holen
        dtCommand = DorlaVex.C_Data.Table("SELECT ID,ID_T_ME FROM HAB WHERE ID_HAB_KOPF = " & iIdHabKopf & " AND HAB_MANTEL_ID = " & pIdMantel & " ORDER BY ID")
        ' Besides collecting the IDs for reuse, iIdTMe ends up holding the unit of the last row
        ' read; with no linked rows it stays 0 and the unit factor lookup below is skipped.
        For i As Integer = 0 To dtCommand.Rows.Count - 1

            lDbIdHab.Add(dtCommand.Rows(i).Item("ID"))
            iIdTMe = dtCommand.Rows(i).Item("ID_T_ME")

        Next
        dtCommand = Nothing

        ' in HAB Felder namen holen
        sSqlFieldsHab = ""
        ' TOP 0 returns only the schema, so the column names can be read without loading data.
        Dim tblTable As DataTable = DorlaVex.C_Data.Table("SELECT TOP 0 * FROM HAB")
        For i As Integer = 0 To tblTable.Columns.Count - 1
            Select Case tblTable.Columns.Item(i).ColumnName

                ' These columns are set per group further down, or identify the row itself, so
                ' they are not copied from the source.
                Case "ID", "ROW_VERSION", "ID_T_HOLZART", "ID_T_HOLZSORTE", "ID_T_GKL", "ID_T_STKL", "LAENGE", "DM", "STK", "KUBATUR", "ID_T_RINDENKENNZ", "RINDE_WERT", "MENGE", "UFAKT", "MENGE_RM", "MENGE_ATTO", "MENGE_SRM", "MENGE_MWH", "MENGE_TRANSP", "MENGE_LUTRO", "UFAKT_RM", "UFAKT_ATTO", "UFAKT_SRM", "UFAKT_MWH", "UFAKT_TRANSP", "UFAKT_LUTRO", "MANUEL_RM_UFAKT", "MANUEL_ATTO_UFAKT", "MANUEL_SRM_UFAKT", "MANUEL_MWH_UFAKT", "MANUEL_TRANSP_UFAKT", "MANUEL_LUTRO_UFAKT", "MANUEL_KUBATUR_UFAKT", "GUID"

                Case Else
                    ' Each fragment starts with a comma because it is appended after the last
                    ' explicit item of the HAB SET list, with A being the joined source row.
                    sSqlFieldsHab &= "," & "HAB." & tblTable.Columns.Item(i).ColumnName & " = A." & tblTable.Columns.Item(i).ColumnName

            End Select
        Next
        tblTable = Nothing

        ' in HAB_ZUSATZ Felder namen holen
        sSqlFieldsHabZusatz = ""
        tblTable = DorlaVex.C_Data.Table("SELECT TOP 0 * FROM HAB_ZUSATZ")
        For i As Integer = 0 To tblTable.Columns.Count - 1
            Select Case tblTable.Columns.Item(i).ColumnName

                Case "ID", "ID_HAB"
                    Exit Select
                Case Else
                    ' Here the fragments form the whole SET list, so only later items get a
                    ' leading comma; ID and ID_HAB are skipped so the target keeps its own key and
                    ' link.
                    sSqlFieldsHabZusatz &= IIf(sSqlFieldsHabZusatz = "", "", ",") & tblTable.Columns.Item(i).ColumnName & " = H." & tblTable.Columns.Item(i).ColumnName
            End Select
        Next
        tblTable = Nothing

        ' Each combination of species, sort, class, strength class and bark code becomes one HAB
        ' row, carrying summed pieces and volume and averaged length, diameter and bark value.
        dtMantel = DorlaVex.C_Data.Table("SELECT ID_T_HOLZART,ID_T_HOLZSORTE,ID_T_GKL,ID_T_STKL,ID_T_RINDENKENNZ,SUM(STK) AS STK,SUM(KUBATUR) AS KUB,AVG(LAENGE) AS DAVLANGE,ROUND(AVG(DM),0) AS DAVDURCH,ROUND(AVG(RINDE_WERT),2) AS DAVRINDE " _
                                                      & " FROM HAB_MANTEL WHERE MANTEL_ID = " & pIdMantel _
                                                      & " GROUP BY ID_T_HOLZART,ID_T_HOLZSORTE,ID_T_GKL,ID_T_STKL,ID_T_RINDENKENNZ")
        ' With no mantel rows nothing is written, and every linked HAB row stays in lDbIdHab and
        ' is deleted at the end.
        If dtMantel.Rows.Count > 0 Then

            dSumStk = 0
            dAtto = 0
            For i As Integer = 0 To dtMantel.Rows.Count - 1
                ' NULL sums count as 0; dSumKub relies on its default starting value of 0.
                dSumStk += IIf(IsDBNull(dtMantel.Rows(i).Item("STK")), 0, dtMantel.Rows(i).Item("STK"))

                dSumKub += IIf(IsDBNull(dtMantel.Rows(i).Item("KUB")), 0, dtMantel.Rows(i).Item("KUB"))
            Next

            ' Stuckproportionaler Atto Wert für Hab Gruppierungen berechnen
            dAtto = 0
            If Not dSumStk = 0 And Not dSumKub = 0 Then
                ' The total volume is scaled by the ratio of requested to existing pieces, e.g.
                ' 100 pieces with 50 volume and pdStuck 20 give dAtto 10.
                dAtto = pdStuck / dSumStk * dSumKub
            End If

            ReDim iStk(dtMantel.Rows.Count - 1)
            iMaxIndex = 0
            iSumStk = 0
            For i As Integer = 0 To dtMantel.Rows.Count - 1
                iStk(i) = 0
                If Not IsDBNull(dtMantel.Rows(i).Item("STK")) Then
                    If Not dSumStk = 0 Then

                        ' Assigning the Double to an Integer rounds to the nearest whole number,
                        ' with halves going to the even one; a share rounding to 0 is raised to 1
                        ' so no group with pieces ends up empty, while NULL counts stay 0.
                        iStk(i) = dtMantel.Rows(i).Item("STK") * pdStuck / dSumStk
                        If iStk(i) = 0 Then
                            iStk(i) = 1
                        End If

                    End If
                End If
                ' The strict comparison keeps the first group on ties.
                If iStk(i) > iStk(iMaxIndex) Then

                    iMaxIndex = i
                End If
                iSumStk += iStk(i)
            Next
            ' The rounding difference goes to the largest group so the counts add up to pdStuck;
            ' e.g. counts 10, 10, 80 with pdStuck 5 give 1, 1, 4 (sum 6), and the last becomes 3.
            iStk(iMaxIndex) += (pdStuck - iSumStk)

            eUfaktMantel = New c_HAB_UFakt

            For i As Integer = 0 To dtMantel.Rows.Count - 1

                dKub = 0
                If Not IsDBNull(dtMantel.Rows(i).Item("KUB")) Then
                    If Not dSumKub = 0 And Not dAtto = 0 Then

                        ' The group's share of dAtto follows its share of the volume, e.g. 20 of
                        ' 50 with dAtto 10 gives 4.
                        dKub = dtMantel.Rows(i).Item("KUB") / dSumKub * dAtto

                    End If
                End If

                ' Linked rows are reused first, and a new row is only inserted once they are used
                ' up; the procedure returns the new ID in its first column.
                If lDbIdHab.Count = 0 Then
                    sBefehl = "wfp_HAB_INS"
                    cParams = New SqlParameter() {C_Data.ParBindInt32("ID_HAB_KOPF", iIdHabKopf), C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User), C_Data.ParBindInt32("ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User)}
                    iIndex = DorlaVex.C_Data.Table(sBefehl, cParams).Rows(0).Item(0)
                Else
                    iIndex = lDbIdHab(0)
                    ' Removing the value drops the head of the list, since the IDs are unique.
                    lDbIdHab.Remove(lDbIdHab(0))
                End If

                ' CStr of a Double never yields an empty string, so the formatting always runs;
                ' the format is empty for 0 decimals, otherwise a dot followed by that many zeros,
                ' e.g. 3 gives ".000".
                sMenge = CStr(dKub)
                If Not sMenge = "" Then

                    sMenge = CalbeTra.c_format.to_string(CDec(sMenge), IIf(pMengeRundungEinzel = 0, "", "." & StrDup(pMengeRundungEinzel, "0")))

                End If

                ' Clearing first keeps values from the previous group out of the MENGE_* and
                ' UFAKT_* columns written below.
                eUfaktMantel.SetNull()
                eUfaktMantel.SetValue(CStr(iIdTMe), "", sMenge, "", False, dtMantel.Rows(i).Item("ID_T_HOLZART").ToString(), dtMantel.Rows(i).Item("ID_T_HOLZSORTE").ToString(), dtMantel.Rows(i).Item("ID_T_GKL").ToString(), dtMantel.Rows(i).Item("ID_T_RINDENKENNZ").ToString(), dtMantel.Rows(i).Item("DAVLANGE").ToString(), pTrocken)

                sIdHab = ""
                sUfakt = ""

                If Not iIdTMe = 0 Then
                    ' The returned string is used as the conversion factor for unit iIdTMe and is
                    ' written to UFAKT.
                    sIdHab = cHab.GetUfakt(CStr(iIdTMe), dtMantel.Rows(i).Item("ID_T_HOLZART").ToString(), dtMantel.Rows(i).Item("ID_T_HOLZSORTE").ToString(), dtMantel.Rows(i).Item("ID_T_GKL").ToString(), dtMantel.Rows(i).Item("ID_T_RINDENKENNZ").ToString(), dtMantel.Rows(i).Item("DAVLANGE").ToString(), pTrocken, eUfaktMantel.ATTO.Menge, sMenge, "", "")

                End If

                If Not sMenge = "" AndAlso Not sIdHab = "" Then
                    If Not CDbl(sIdHab) = 0 Then
                        ' MENGE becomes the volume divided by that factor, rounded like the
                        ' volume; an empty or zero factor leaves MENGE as NULL.
                        sUfakt = CalbeTra.c_format.to_string(CDbl(sMenge) / CDbl(sIdHab), IIf(pMengeRundungEinzel = 0, "", "." & StrDup(pMengeRundungEinzel, "0")))

                    End If
                End If

                sStkl = dtMantel.Rows(i).Item("ID_T_STKL").ToString()
                ' The value of sStkl after this call is what gets written to ID_T_STKL.
                WfpTimber.TimberCalculator.CalculateStkl(sStkl, "", dtMantel.Rows(i).Item("ID_T_HOLZSORTE").ToString(), dtMantel.Rows(i).Item("DAVDURCH").ToString(), False, dtMantel.Rows(i).Item("DAVRINDE").ToString(), dtMantel.Rows(i).Item("ID_T_RINDENKENNZ").ToString())
                ' Prozentuelle Verteilung von Mantel-Stk auf die HAB Sortimente
                DorlaVex.C_Data.ExecuteSQL("UPDATE HAB SET HAB.ID_T_HOLZART = " & IIf(IsDBNull(dtMantel.Rows(i).Item("ID_T_HOLZART")), "NULL", dtMantel.Rows(i).Item("ID_T_HOLZART")) & "," _
                                                                                 & "HAB.ID_T_HOLZSORTE = " & IIf(IsDBNull(dtMantel.Rows(i).Item("ID_T_HOLZSORTE")), "NULL", dtMantel.Rows(i).Item("ID_T_HOLZSORTE")) & "," _
                                                                                 & "HAB.ID_T_GKL = " & IIf(IsDBNull(dtMantel.Rows(i).Item("ID_T_GKL")), "NULL", dtMantel.Rows(i).Item("ID_T_GKL")) & "," _
                                                                                 & "HAB.ID_T_STKL = " & IIf(sStkl = "", "NULL", sStkl) & "," _
                                                                                 & "HAB.LAENGE = " & IIf(IsDBNull(dtMantel.Rows(i).Item("DAVLANGE")), "NULL", dtMantel.Rows(i).Item("DAVLANGE").ToString().Replace(",", ".")) & "," _
                                                                                 & "HAB.DM = " & IIf(IsDBNull(dtMantel.Rows(i).Item("DAVDURCH")), "NULL", dtMantel.Rows(i).Item("DAVDURCH").ToString().Replace(",", ".")) & "," _
                                                                                 & "HAB.STK = " & iStk(i) & "," _
                                                                                 & "HAB.KUBATUR = " & sMenge.ToString().Replace(",", ".") & "," _
                                                                                 & "HAB.ID_T_RINDENKENNZ = " & IIf(IsDBNull(dtMantel.Rows(i).Item("ID_T_RINDENKENNZ")), "NULL", dtMantel.Rows(i).Item("ID_T_RINDENKENNZ")) & "," _
                                                                                 & "HAB.RINDE_WERT = " & IIf(IsDBNull(dtMantel.Rows(i).Item("DAVRINDE")), "NULL", dtMantel.Rows(i).Item("DAVRINDE").ToString().Replace(",", ".")) & "," _
                                                                                 & "HAB.MENGE= " & IIf(sUfakt = "", "NULL", sUfakt.Replace(",", ".")) & "," _
                                                                                 & "HAB.UFAKT= " & IIf(sIdHab = "", "NULL", sIdHab.Replace(",", ".")) & "," _
                                                                                 & "MENGE_RM = " & IIf(eUfaktMantel.RM.Menge = "", "NULL", eUfaktMantel.RM.Menge.ToString().Replace(",", ".")) & "," _
                                                                                 & "MENGE_ATTO = " & IIf(eUfaktMantel.ATTO.Menge = "", "NULL", eUfaktMantel.ATTO.Menge.ToString().Replace(",", ".")) & "," _
                                                                                 & "MENGE_SRM= " & IIf(eUfaktMantel.SRM.Menge = "", "NULL", eUfaktMantel.SRM.Menge.ToString().Replace(",", ".")) & "," _
                                                                                 & "MENGE_MWH= " & IIf(eUfaktMantel.MWH.Menge = "", "NULL", eUfaktMantel.MWH.Menge.ToString().Replace(",", ".")) & "," _
                                                                                 & "MENGE_TRANSP = " & IIf(eUfaktMantel.TRANSP.Menge = "", "NULL", eUfaktMantel.TRANSP.Menge.ToString().Replace(",", ".")) & "," _
                                                                                 & "MENGE_LUTRO = " & IIf(eUfaktMantel.LUTRO.Menge = "", "NULL", eUfaktMantel.LUTRO.Menge.ToString().Replace(",", ".")) & "," _
                                                                                 & "UFAKT_RM = " & IIf(eUfaktMantel.RM.Ufakt = "", "NULL", eUfaktMantel.RM.Ufakt.ToString().Replace(",", ".")) & "," _
                                                                                 & "UFAKT_ATTO= " & IIf(eUfaktMantel.ATTO.Ufakt = "", "NULL", eUfaktMantel.ATTO.Ufakt.ToString().Replace(",", ".")) & "," _
                                                                                 & "UFAKT_SRM= " & IIf(eUfaktMantel.SRM.Ufakt = "", "NULL", eUfaktMantel.SRM.Ufakt.ToString().Replace(",", ".")) & "," _
                                                                                 & "UFAKT_MWH = " & IIf(eUfaktMantel.MWH.Ufakt = "", "NULL", eUfaktMantel.MWH.Ufakt.ToString().Replace(",", ".")) & "," _
                                                                                 & "UFAKT_TRANSP = " & IIf(eUfaktMantel.TRANSP.Ufakt = "", "NULL", eUfaktMantel.TRANSP.Ufakt.ToString().Replace(",", ".")) & "," _
                                                                                 & "UFAKT_LUTRO = " & IIf(eUfaktMantel.LUTRO.Ufakt = "", "NULL", eUfaktMantel.LUTRO.Ufakt.ToString().Replace(",", ".")) & "," _
                                                                                 & "MANUEL_RM_UFAKT = " & IIf(eUfaktMantel.RM.Manual = False, 0, 1) & "," _
                                                                                 & "MANUEL_ATTO_UFAKT = " & IIf(eUfaktMantel.ATTO.Manual = False, 0, 1) & "," _
                                                                                 & "MANUEL_SRM_UFAKT = " & IIf(eUfaktMantel.SRM.Manual = False, 0, 1) & "," _
                                                                                 & "MANUEL_MWH_UFAKT = " & IIf(eUfaktMantel.MWH.Manual = False, 0, 1) & "," _
                                                                                 & "MANUEL_TRANSP_UFAKT = " & IIf(eUfaktMantel.TRANSP.Manual = False, 0, 1) & "," _
                                                                                 & "MANUEL_LUTRO_UFAKT = " & IIf(eUfaktMantel.LUTRO.Manual = False, 0, 1) _
                                                                                 & "" & sSqlFieldsHab _
                                                                                 & " FROM HAB" _
                                                                                 & " INNER JOIN HAB A ON A.ID = " & pIdSourceHAB _
                                                                                 & " WHERE HAB.ID = " & iIndex)

                ' The source row's HAB_ZUSATZ values are copied onto the target's existing
                ' HAB_ZUSATZ row; if the target has no such row, nothing is updated.
                DorlaVex.C_Data.ExecuteSQL("UPDATE HAB_ZUSATZ SET " & sSqlFieldsHabZusatz & " FROM HAB_ZUSATZ INNER JOIN HAB_ZUSATZ H ON H.ID_HAB = " & pIdSourceHAB & " WHERE HAB_ZUSATZ.ID_HAB = " & iIndex)

            Next

        End If
        dtMantel = Nothing


        ' Nicht verwendete HAB löschen
        For i As Integer = 0 To lDbIdHab.Count - 1
            ' Whatever is still in the list was not reused; the dependent HAB_ZUSATZ and
            ' HAB_RECH_DATA rows are removed before the HAB row itself.
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM HAB_ZUSATZ WHERE ID_HAB = " & lDbIdHab(i))
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM HAB_RECH_DATA WHERE ID_HAB = " & lDbIdHab(i))
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM HAB WHERE ID = " & lDbIdHab(i))
        Next

    End Sub


End Class
