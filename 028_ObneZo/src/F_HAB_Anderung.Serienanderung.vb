' Applies a bulk change to the HAB records whose IDs sit in the temp table #tmp_Ander, which must
' exist on the connection because nearly every query joins on it. Serienanderung first visits
' every tab page to run RequiredCheckDX on its grids. It then asks the user to confirm the effects
' of the unlocked fields and executes the statements returned by GenUpdSQL. After each UPDATE HAB
' statement it recomputes RINDE_WERT, ID_T_STKL, MENGE, UFAKT and KUBATUR per record from the
' updated values, through cl_HabDll and c_HAB_UFakt. Depending on what ran, it then calls
' UpdateHabRechdataFromAuftrag, SetVertragArray and Fill_HabZertifikate, writes UPDATE log entries
' per affected HAB_KOPF, HAB_LOS_KOPF, POLTER and HAB ID, calls a stored procedure with the ID
' list and reports the counts.
Imports DevExpress.Utils.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit.Fields
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports LanviVo.C_Layout
Imports LanviVo.C_LocTra
Imports LanviVo.C_MssgBox
Imports LanviVo.C_SharedData
Imports CalbeTra.c_format
Imports DorlaVex.C_Data
Imports WfpNGcHAB
Imports ObneZo.c_hab

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ' #################################################################################################################################
    Private Function Serienanderung(ByVal pShowMsg As Boolean) As Boolean

        ' Every Return False comes before the loop that executes the statements from GenUpdSQL, so
        ' a False result means that loop never ran; strOldIdCall later gathers the selected IDs
        ' for the stored procedure.
        Dim strOldIdCall As String
        Dim blnRueckfrage As Boolean

        ' The top-level page is saved so it can be selected again after all required checks; an
        ' early return inside the checks leaves whichever page was being checked selected.
        Dim objAktiveTabPage As DevExpress.XtraTab.XtraTabPage = xtcHAB.SelectedTabPage
        xtcHAB.SelectedTabPage = xtpKopfdaten

        ' Each page switch is verified by comparing names afterwards: if the tab control did not
        ' take the new page, the method stops with False instead of checking grids on a page that
        ' is not shown.
        If xtcHAB.SelectedTabPage.Name <> xtpKopfdaten.Name Then
            Return False
        End If

        With xtcKopfdaten
            ' Within each sub tab control the shown page is checked first, then the other page,
            ' and finally the page shown at the start is selected again; if the shown page matches
            ' no Case, no grid of this tab control is checked.
            Select Case .SelectedTabPage.Name

                Case xtpKopf.Name
                    If Not RequiredCheckDX("", gcHABKopf) Then Return False
                    If Not RequiredCheckDX("", gcHABKopfDef) Then Return False
                    ' Kopfdaten - definierte Felder
                    xtcKopfdaten.SelectedTabPage = xtpKopfFrei
                    If xtcKopfdaten.SelectedTabPage.Name <> xtpKopfFrei.Name Then Return False
                    If Not RequiredCheckDX("", gcHABKopfDef_Rel) Then Return False
                    If Not RequiredCheckDX("", gcHABKopfDef_Frei) Then Return False
                    xtcKopfdaten.SelectedTabPage = xtpKopf
                    If xtcKopfdaten.SelectedTabPage.Name <> xtpKopf.Name Then Return False

                Case xtpKopfFrei.Name
                    If Not RequiredCheckDX("", gcHABKopfDef_Rel) Then Return False
                    If Not RequiredCheckDX("", gcHABKopfDef_Frei) Then Return False
                    ' Kopfdaten - Kopf
                    xtcKopfdaten.SelectedTabPage = xtpKopf
                    If xtcKopfdaten.SelectedTabPage.Name <> xtpKopf.Name Then Return False
                    If Not RequiredCheckDX("", gcHABKopf) Then Return False
                    If Not RequiredCheckDX("", gcHABKopfDef) Then Return False
                    ' Kopfdaten - definierte Felder
                    xtcKopfdaten.SelectedTabPage = xtpKopfFrei
                    If xtcKopfdaten.SelectedTabPage.Name <> xtpKopfFrei.Name Then Return False

                ' Starting from xtpVermZuord, both Kopf pages are checked and then xtpVermZuord is
                ' reselected; xtpVermZuord itself has no grid check here.
                Case xtpVermZuord.Name
                    xtcKopfdaten.SelectedTabPage = xtpKopf
                    If xtcKopfdaten.SelectedTabPage.Name <> xtpKopf.Name Then Return False
                    If Not RequiredCheckDX("", gcHABKopf) Then Return False
                    If Not RequiredCheckDX("", gcHABKopfDef) Then Return False
                    ' Kopfdaten - definierte Felder
                    xtcKopfdaten.SelectedTabPage = xtpKopfFrei
                    If xtcKopfdaten.SelectedTabPage.Name <> xtpKopfFrei.Name Then Return False
                    If Not RequiredCheckDX("", gcHABKopfDef_Rel) Then Return False
                    If Not RequiredCheckDX("", gcHABKopfDef_Frei) Then Return False
                    xtcKopfdaten.SelectedTabPage = xtpVermZuord
                    If xtcKopfdaten.SelectedTabPage.Name <> xtpVermZuord.Name Then Return False

            End Select
        End With

        ' Same pattern for the Losdaten tabs: gcHABLos is checked on xtpLos, and gcLosRel and
        ' gcLosFrei on xtpLosFrei.
        xtcHAB.SelectedTabPage = xtpLosdaten
        If xtcHAB.SelectedTabPage.Name <> xtpLosdaten.Name Then
            Return False
        End If

        With xtcLosdaten
            Select Case .SelectedTabPage.Name

                Case xtpLos.Name
                    If Not RequiredCheckDX("", gcHABLos) Then Return False
                    ' Losdaten - definierte Felder
                    xtcLosdaten.SelectedTabPage = xtpLosFrei
                    If xtcLosdaten.SelectedTabPage.Name <> xtpLosFrei.Name Then Return False
                    If Not RequiredCheckDX("", gcLosRel) Then Return False
                    If Not RequiredCheckDX("", gcLosFrei) Then Return False
                    ' Losdaten - Los
                    xtcLosdaten.SelectedTabPage = xtpLos
                    If xtcLosdaten.SelectedTabPage.Name <> xtpLos.Name Then Return False

                Case xtpLosFrei.Name
                    If Not RequiredCheckDX("", gcLosRel) Then Return False
                    If Not RequiredCheckDX("", gcLosFrei) Then Return False
                    ' Losdaten - Los
                    xtcLosdaten.SelectedTabPage = xtpLos
                    If xtcLosdaten.SelectedTabPage.Name <> xtpLos.Name Then Return False
                    If Not RequiredCheckDX("", gcHABLos) Then Return False
                    ' Losdaten - definierte Felder
                    xtcLosdaten.SelectedTabPage = xtpLosFrei
                    If xtcLosdaten.SelectedTabPage.Name <> xtpLosFrei.Name Then Return False

            End Select
        End With

        ' Same pattern for the Polterdaten tabs, with one grid per page: gcPolter and
        ' gcPolterFree.
        xtcHAB.SelectedTabPage = xtpPolterdaten
        If xtcHAB.SelectedTabPage.Name <> xtpPolterdaten.Name Then
            Return False
        End If

        With xtcPolterdaten
            Select Case .SelectedTabPage.Name

                Case xtpPolter.Name
                    If Not RequiredCheckDX("", gcPolter) Then Return False
                    ' Polterdaten - definierte Felder
                    xtcPolterdaten.SelectedTabPage = xtpPolterFree
                    If xtcPolterdaten.SelectedTabPage.Name <> xtpPolterFree.Name Then Return False
                    If Not RequiredCheckDX("", gcPolterFree) Then Return False
                    ' Polterdaten - Polter
                    xtcPolterdaten.SelectedTabPage = xtpPolter
                    If xtcPolterdaten.SelectedTabPage.Name <> xtpPolter.Name Then Return False

                Case xtpPolterFree.Name
                    If Not RequiredCheckDX("", gcPolterFree) Then Return False
                    ' Polterdaten - Polter
                    xtcPolterdaten.SelectedTabPage = xtpPolter
                    If xtcPolterdaten.SelectedTabPage.Name <> xtpPolter.Name Then Return False
                    If Not RequiredCheckDX("", gcPolter) Then Return False
                    ' Polterdaten - definierte Felder
                    xtcPolterdaten.SelectedTabPage = xtpPolterFree
                    If xtcPolterdaten.SelectedTabPage.Name <> xtpPolterFree.Name Then Return False

            End Select
        End With

        ' Same pattern for the Habdaten tabs: gcHab on xtpHab, gcHabRel and gcHabFrei on
        ' xtpHabFrei.
        xtcHAB.SelectedTabPage = xtpHabdaten
        If xtcHAB.SelectedTabPage.Name <> xtpHabdaten.Name Then
            Return False
        End If

        With xtcHabdaten
            Select Case .SelectedTabPage.Name

                Case xtpHab.Name
                    If Not RequiredCheckDX("", gcHab) Then Return False
                    ' HA-Daten - definierte Felder
                    xtcHabdaten.SelectedTabPage = xtpHabFrei
                    If xtcHabdaten.SelectedTabPage.Name <> xtpHabFrei.Name Then Return False
                    If Not RequiredCheckDX("", gcHabRel) Then Return False
                    If Not RequiredCheckDX("", gcHabFrei) Then Return False
                    ' HA-Daten - HA
                    xtcHabdaten.SelectedTabPage = xtpHab
                    If xtcHabdaten.SelectedTabPage.Name <> xtpHab.Name Then Return False

                Case xtpHabFrei.Name
                    If Not RequiredCheckDX("", gcHabRel) Then Return False
                    If Not RequiredCheckDX("", gcHabFrei) Then Return False
                    ' HA-Daten - HA
                    xtcHabdaten.SelectedTabPage = xtpHab
                    If xtcHabdaten.SelectedTabPage.Name <> xtpHab.Name Then Return False
                    If Not RequiredCheckDX("", gcHab) Then Return False
                    ' HA-Daten - definierte Felder
                    xtcHabdaten.SelectedTabPage = xtpHabFrei
                    If xtcHabdaten.SelectedTabPage.Name <> xtpHabFrei.Name Then Return False

            End Select
        End With

        ' Restores the top-level page active on entry; reaching this point means every
        ' RequiredCheckDX call on all four top-level pages returned True.
        xtcHAB.SelectedTabPage = objAktiveTabPage
        If xtcHAB.SelectedTabPage.Name <> objAktiveTabPage.Name Then
            Return False
        End If

        ' Closes any open cell editor in gvDef_Stamm before arlFields and the ValueLock flags are
        ' evaluated below.
        gvDef_Stamm.CloseEditor()

        ' Each arlFields entry is an array: element 3 is matched against arlUnlockFileds, element
        ' 2 holds the target column such as HAB.LAENGE, and element 0 holds the editor control,
        ' which is type-checked in the second scan below.
        For k As Integer = 0 To arlFields.Count - 1
            ' Feld ist nur änderbar, wenn es in der Liste steht.
            If arlUnlockFileds.IndexOf(arlFields(k)(3)) = -1 Then Continue For
            Select Case arlFields(k)(2)
                Case "HAB.ID_T_HOLZSORTE", "HAB.ID_T_HOLZART", "HAB.ID_T_GKL", "HAB.ID_T_STKL", "HAB.LAENGE"
                    ' For these five columns, one query checks whether any selected record has a
                    ' T_ERFASSUNGSART with TYP MANTEL or HOEHEN; TOP 1 limits the result to zero
                    ' or one row. The message does not stop the method.
                    If Table("SELECT TOP 1 HAB.ID FROM HAB INNER JOIN #tmp_Ander ON #tmp_Ander.ID = HAB.ID INNER JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART AND T_ERFASSUNGSART.TYP IN ('MANTEL','HOEHEN')").Rows.Count = 1 Then
                        Meldung("IN-HE-14")
                    End If
                    ' Exit For sits inside the Case, so the loop ends after the first matching
                    ' unlocked column whether or not the query found a record, and IN-HE-14 is
                    ' shown at most once.
                    Exit For
            End Select
        Next

        ' A control with ValueLock False is one whose value will be changed. The
        ' Holzsorte/Holzart/Gkl/Stkl question takes precedence, and the Stk/Laenge/Rinde question
        ' below is only asked when none of these four is unlocked.
        If Not uchHolzsorte.ValueLock Or Not uchHolzart.ValueLock Or Not uchGkl.ValueLock Or Not uchStkl.ValueLock Then
            ' Meldung 1061 anzeigen, wenn auch nur ein Feld geändert wird, das sich auf den Stamm bezieht.
            If Meldung("FE-HE-19", ucMssgBoxTyp.YesNo) <> MsgBoxResult.Yes Then
                Return False
            End If
        Else
            If Not ucnStk.ValueLock Or
                Not ucnLaenge.ValueLock Or
                Not ucnRindeWert.ValueLock Or
                Not uchRindenkennz.ValueLock _
            Then
                Dim strText As String = ""
                ' Collects the distinct T_ERFASSUNGSART.LANG texts of the selected records in LDNR
                ' order; LDNR is in the GROUP BY so it can be used in ORDER BY.
                Dim tblErfArt As DataTable = Table("SELECT T_ERFASSUNGSART.LANG FROM HAB INNER JOIN #tmp_Ander ON #tmp_Ander.ID = HAB.ID INNER JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART GROUP BY T_ERFASSUNGSART.LANG,T_ERFASSUNGSART.LDNR ORDER BY T_ERFASSUNGSART.LDNR")
                For r As Integer = 0 To tblErfArt.Rows.Count - 1
                    ' The IIf keeps the separator off the first entry: texts A and B give "A, B",
                    ' and the key becomes SI-HE-25{A, B}. With no rows the braces stay empty.
                    strText &= IIf(strText = "", "", ", ") & tblErfArt.Rows(r)(0).ToString
                Next
                tblErfArt = Nothing
                If Meldung("SI-HE-25{" & strText & "}", ucMssgBoxTyp.YesNo) <> MsgBoxResult.Yes Then
                    Return False
                End If
            End If
        End If

        ' AndAlso short-circuits, so the query runs only when ucnTrocken is unlocked, and the
        ' question appears only when a selected record has a T_ME with ATTO or LUTRO set. Only an
        ' explicit No aborts here, while the earlier questions abort on anything but Yes.
        If ucnTrocken.ValueLock = False AndAlso
            Table("SELECT TOP 1 HAB.ID FROM #tmp_Ander INNER JOIN HAB ON HAB.ID = #tmp_Ander.ID INNER JOIN T_ME ON T_ME.ID = HAB.ID_T_ME AND (T_ME.ATTO = 1 OR T_ME.LUTRO = 1)").Rows.Count = 1 AndAlso
            Meldung("SI-HE-26", ucMssgBoxTyp.YesNo) = MsgBoxResult.No _
        Then
            Return False
        End If

        ' GenUpdSQL returns the statements for the unlocked fields; blnRueckfrage is read right
        ' after, so its value from this call decides whether SI-HE-31 is asked.
        Dim arlSql As ArrayList = GenUpdSQL(True, blnRueckfrage)

        If blnRueckfrage AndAlso
            Meldung("SI-HE-31", ucMssgBoxTyp.YesNo) = MsgBoxResult.No _
        Then
            Return False
        End If

        ' Second scan over the unlocked fields: a CalbeTra.MyList control tagged PREIS_EINH or
        ' ID_VERTRAG_KOPF makes SetVertragArray run after the update. The type is compared by full
        ' name string, so a class derived from MyList would not match.
        Dim blnExec_Vertragsmodule As Boolean = False
        For k As Integer = 0 To arlFields.Count - 1
            ' Feld ist nur änderbar, wenn es in der Liste steht.
            If arlUnlockFileds.IndexOf(arlFields(k)(3)) = -1 Then Continue For
            Select Case arlFields(k)(0).GetType().FullName
                Case "CalbeTra.MyList"
                    Select Case CType(arlFields(k)(0), CalbeTra.MyList).Tag
                        Case "PREIS_EINH", "ID_VERTRAG_KOPF"
                            blnExec_Vertragsmodule = True
                            Exit For
                    End Select
            End Select
        Next

        Dim blnGenUpdRechnungsdaten As Boolean = False
        ' SI-HE-18 is asked only when there is at least one statement and uchAuftrag_Kopf holds a
        ' value; the answer is acted on only after all statements have run.
        If arlSql.Count > 0 AndAlso uchAuftrag_Kopf.ValueID <> "" Then
            blnGenUpdRechnungsdaten = Meldung("SI-HE-18", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes
        End If

        ' -1 marks a count not yet taken. Each count is filled once, on the first statement that
        ' updates its table, and any count still at -1 at the end is reported as 0. lngCount_Hab_Z
        ' instead sums rows and starts at 0.
        Dim lngCount_Kopf As Integer = -1
        Dim lngCount_Los As Integer = -1
        Dim lngCount_Poler As Integer = -1
        Dim lngCount_Hab As Integer = -1
        Dim lngCount_Hab_Z As Integer = 0

        ' A single c_HAB_UFakt instance serves every record in the recalculation below; it is
        ' reset with SetNull before each SetValue.
        Dim objHabUfakt As New c_HAB_UFakt

        For i As Integer = 0 To arlSql.Count - 1

            ' HAB_RECH_DATA statements go through Table rather than ExecuteSQL, and the rows they
            ' return are added to lngCount_Hab_Z. InStr returns a 1-based position, so any nonzero
            ' value counts as found.
            If InStr(arlSql(i).ToString().ToUpper(), "UPDATE HAB_RECH_DATA ") Then
                Dim tblRechDaten = Table(arlSql(i))
                lngCount_Hab_Z += tblRechDaten.Rows.Count
            Else
                ExecuteSQL(arlSql(i))
            End If

            ' The patterns end with a space so that "UPDATE HAB " does not match "UPDATE HAB_KOPF
            ' " or "UPDATE HAB_LOS_KOPF ". The counts are distinct IDs referenced by the selected
            ' HAB records, not rows changed by the statement.
            If lngCount_Kopf = -1 AndAlso InStr(arlSql(i).ToString().ToUpper(), "UPDATE HAB_KOPF ") <> 0 Then
                lngCount_Kopf = Table("SELECT COUNT(DISTINCT ID_HAB_KOPF) FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)").Rows(0)(0)
            End If

            If lngCount_Los = -1 AndAlso InStr(arlSql(i).ToString().ToUpper(), "UPDATE HAB_LOS_KOPF ") <> 0 Then
                lngCount_Los = Table("SELECT COUNT(DISTINCT ID_LOS_KOPF) FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)").Rows(0)(0)
            End If

            If lngCount_Poler = -1 AndAlso InStr(arlSql(i).ToString().ToUpper(), "UPDATE POLTER ") <> 0 Then
                lngCount_Poler = Table("SELECT COUNT(DISTINCT ID_POLTER) FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)").Rows(0)(0)
            End If

            If lngCount_Hab = -1 AndAlso InStr(arlSql(i).ToString().ToUpper(), "UPDATE HAB ") <> 0 Then
                ' lngCount_Hab is the number of IDs in #tmp_Ander, so with an empty selection it
                ' is 0 and the recalculation below is skipped.
                lngCount_Hab = Table("SELECT COUNT(ID) FROM #tmp_Ander").Rows(0)(0)
            End If

            ' This block runs once for each statement containing UPDATE HAB, after that statement
            ' has executed, so the query below reads the already updated values as input.
            If lngCount_Hab > 0 AndAlso InStr(arlSql(i).ToString().ToUpper(), "UPDATE HAB ") <> 0 Then
                If        Not ucnLaenge.ValueLock _
                    Or    Not uchRindenkennz.ValueLock _
                    Or    Not ucnRindeWert.ValueLock _
                    Or    Not ucnDm.ValueLock _
                    Or    Not ucnStk.ValueLock _
                    Or    Not uchHolzart.ValueLock _
                    Or    Not uchHolzsorte.ValueLock _
                    Or    Not ucnTrocken.ValueLock _
                Then
                    ' ISNULL defaults RINDE_PROZENT, MANUEL_KUBATUR_UFAKT, RINDEN_CALCULATION and
                    ' EINZELSTAMM_CALC to 0 so they can be tested as Booleans. GEWICHT is
                    ' HAB.MENGE only for a T_ME with ATTO or LUTRO set, and NULL otherwise. The
                    ' LEFT JOINs keep records without a T_RINDENKENNZ or T_ME.
                    Dim tblHab As DataTable = Table("SELECT HAB.ID,HAB.STK,HAB.DM,HAB.LAENGE," &
                                                    "HAB.RINDE_WERT,ISNULL(HAB.RINDE_PROZENT,0) AS RINDE_PROZENT,HAB.UFAKT," &
                                                    "HAB.ID_T_ME,ISNULL(HAB.MANUEL_KUBATUR_UFAKT,0) AS MANUEL_KUBATUR_UFAKT," &
                                                    "HAB.ID_T_HOLZART,HAB.ID_T_HOLZSORTE,HAB.ID_T_GKL,HAB.ID_T_STKL," &
                                                    "HAB.ID_T_RINDENKENNZ,HAB.LAENGE,HAB.TROCKEN," &
                                                    "ISNULL(T_RINDENKENNZ.CALCULATION,0) RINDEN_CALCULATION," &
                                                    "HAB_KOPF.DATUM_HAB," &
                                                    "ISNULL(T_ERFASSUNGSART.EINZELSTAMM_CALC,0) EINZELSTAMM_CALC," &
                                                    "CASE WHEN T_ME.ATTO = 1 THEN HAB.MENGE WHEN T_ME.LUTRO = 1 THEN HAB.MENGE ELSE NULL END GEWICHT," &
                                                    "HAB.MENGE_ATTO " &
                                                    "FROM #tmp_Ander " &
                                                    "INNER JOIN HAB ON HAB.ID = #tmp_Ander.ID " &
                                                    "INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " &
                                                    "INNER JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART " &
                                                    "LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = HAB.ID_T_RINDENKENNZ " &
                                                    "LEFT JOIN T_ME ON T_ME.ID = HAB.ID_T_ME")

                    For j As Integer = 0 To tblHab.Rows.Count - 1
                        Dim rowHab As DataRow = tblHab.Rows(j)
                        ' arlSqlHab collects {column, value} pairs for this record; the DataRow is
                        ' updated alongside, so later steps compute with the new values.
                        Dim arlSqlHab As New ArrayList

                        ' RINDE_WERT, RINDE_PROZENT
                        If (Not uchRindenkennz.ValueLock Or Not ucnDm.ValueLock Or Not uchHolzart.ValueLock) AndAlso (ucnRindeWert.ValueLock Or ucnRindeWert.Value = "") Then
                            ' With RINDEN_CALCULATION set, a value is computed only for records
                            ' with EINZELSTAMM_CALC, and it is stored only if CalculateRinde
                            ' returns text; without RINDEN_CALCULATION, RINDE_WERT becomes NULL
                            ' and RINDE_PROZENT becomes 0.
                            If rowHab("RINDEN_CALCULATION") Then
                                If rowHab("EINZELSTAMM_CALC") Then
                                    Dim strRinde As String = ""
                                    cl_HabDll.CalculateRinde(rowHab("ID_T_RINDENKENNZ").ToString, strRinde, rowHab("ID_T_HOLZART").ToString, rowHab("RINDE_PROZENT"), rowHab("DM").ToString, to_string(rowHab("DATUM_HAB"), "dd.MM.yyyy"))
                                    If strRinde <> "" Then
                                        rowHab("RINDE_WERT") = CDec(strRinde)
                                        arlSqlHab.Add(New Object() {"RINDE_WERT", CDec(strRinde)})
                                    End If
                                End If
                            Else
                                rowHab("RINDE_WERT") = DBNull.Value
                                rowHab("RINDE_PROZENT") = False
                                arlSqlHab.Add(New Object() {"RINDE_WERT", DBNull.Value})
                                arlSqlHab.Add(New Object() {"RINDE_PROZENT", CInt("0")})
                            End If
                        End If

                        ' ID_T_STKL
                        If rowHab("DM").ToString <> "" AndAlso (Not uchRindenkennz.ValueLock Or Not ucnDm.ValueLock Or Not uchHolzsorte.ValueLock) Then
                            Dim strStkl As String = ""
                            Dim strStklName As String = ""
                            cl_HabDll.CalculateStkl(strStkl, strStklName, rowHab("ID_T_HOLZSORTE").ToString, rowHab("DM").ToString, rowHab("RINDE_PROZENT"), rowHab("RINDE_WERT").ToString, rowHab("ID_T_RINDENKENNZ").ToString)
                            arlSqlHab.Add(New Object() {"ID_T_STKL", If(strStkl = "", DBNull.Value, CInt(strStkl))})
                            If strStkl = "" Then
                                rowHab("ID_T_STKL") = DBNull.Value
                            Else
                                rowHab("ID_T_STKL") = CInt(strStkl)
                            End If
                        End If

                        ' UFAKT, MENGE, KUBATUR, MENGE_xxx, UFAKT_xxx, MANUEL_xxx_UFAKT
                        If rowHab("EINZELSTAMM_CALC") Or rowHab("GEWICHT").ToString() <> "" Then
                            Dim strMenge As String = ""
                            Dim strUfakt As String
                            Dim strKubatur As String = ""
                            ' With EINZELSTAMM_CALC, MENGE comes from STK, DM, LAENGE and the
                            ' RINDE values via CalculateRundKubatur with MengeRundungEinzel;
                            ' otherwise it comes from GEWICHT. Both are formatted with three
                            ' decimals.
                            If rowHab("EINZELSTAMM_CALC") Then
                                strMenge = to_string(cl_HabDll.CalculateRundKubatur(rowHab("STK").ToString(), rowHab("DM").ToString, rowHab("LAENGE").ToString, rowHab("RINDE_WERT").ToString, rowHab("RINDE_PROZENT"), MengeRundungEinzel), "0.000")
                            ElseIf rowHab("GEWICHT").ToString() <> "" Then
                                strMenge = to_string(rowHab("GEWICHT"), "0.000")
                            End If

                            ' A manual UFAKT (MANUEL_KUBATUR_UFAKT) is kept as stored. Without an
                            ' ID_T_ME no UFAKT is derived, which skips the write step below.
                            If rowHab("MANUEL_KUBATUR_UFAKT") Then
                                strUfakt = rowHab("UFAKT").ToString
                            Else
                                If rowHab("ID_T_ME").ToString = "" Then
                                    strUfakt = ""
                                Else
                                    strUfakt = cl_HabDll.GetUfakt(rowHab("ID_T_ME").ToString, rowHab("ID_T_HOLZART").ToString, rowHab("ID_T_HOLZSORTE").ToString, rowHab("ID_T_GKL").ToString, rowHab("ID_T_RINDENKENNZ").ToString, rowHab("LAENGE").ToString, rowHab("TROCKEN").ToString, to_string(rowHab("MENGE_ATTO"), "0.000"), strKubatur, strMenge, "")
                                End If
                            End If

                            ' KUBATUR is MENGE times UFAKT, formatted to three decimals; for
                            ' example, MENGE 12.5 and UFAKT 0.8 give "10.000". Nothing is queued
                            ' when MENGE is 0 or UFAKT is empty.
                            If strMenge <> 0 AndAlso strUfakt <> "" Then
                                strKubatur = to_string(CDbl(strMenge) * CDbl(strUfakt), "0.000")
                                objHabUfakt.SetNull()
                                objHabUfakt.SetValue(
                                    rowHab("ID_T_ME").ToString,
                                    strMenge,
                                    strKubatur,
                                    strUfakt,
                                    rowHab("MANUEL_KUBATUR_UFAKT"),
                                    rowHab("ID_T_HOLZART").ToString,
                                    rowHab("ID_T_HOLZSORTE").ToString,
                                    rowHab("ID_T_GKL").ToString,
                                    rowHab("ID_T_RINDENKENNZ").ToString,
                                    rowHab("LAENGE").ToString,
                                    rowHab("TROCKEN").ToString)

                                arlSqlHab.Add(New Object() {"UFAKT", CDbl(strUfakt)})
                                arlSqlHab.Add(New Object() {"MENGE", CDbl(strMenge)})
                                arlSqlHab.Add(New Object() {"KUBATUR", CDbl(strKubatur)})
                                ' Each per-unit MENGE and UFAKT value comes from objHabUfakt. An
                                ' empty value is written as an empty string rather than converted,
                                ' and each Manual flag is written as 1 or 0.
                                arlSqlHab.Add(New Object() {"MENGE_RM", If(objHabUfakt.RM.Menge = "", "", CDec(objHabUfakt.RM.Menge))})
                                arlSqlHab.Add(New Object() {"MENGE_ATTO", If(objHabUfakt.ATTO.Menge = "", "", CDec(objHabUfakt.ATTO.Menge))})
                                arlSqlHab.Add(New Object() {"MENGE_SRM", If(objHabUfakt.SRM.Menge = "", "", CDec(objHabUfakt.SRM.Menge))})
                                arlSqlHab.Add(New Object() {"MENGE_MWH", If(objHabUfakt.MWH.Menge = "", "", CDec(objHabUfakt.MWH.Menge))})
                                arlSqlHab.Add(New Object() {"MENGE_TRANSP", If(objHabUfakt.TRANSP.Menge = "", "", CDec(objHabUfakt.TRANSP.Menge))})
                                arlSqlHab.Add(New Object() {"MENGE_LUTRO", If(objHabUfakt.LUTRO.Menge = "", "", CDec(objHabUfakt.LUTRO.Menge))})
                                arlSqlHab.Add(New Object() {"UFAKT_RM", If(objHabUfakt.RM.Ufakt = "", "", CDec(objHabUfakt.RM.Ufakt))})
                                arlSqlHab.Add(New Object() {"UFAKT_ATTO", If(objHabUfakt.ATTO.Ufakt = "", "", CDec(objHabUfakt.ATTO.Ufakt))})
                                arlSqlHab.Add(New Object() {"UFAKT_SRM", If(objHabUfakt.SRM.Ufakt = "", "", CDec(objHabUfakt.SRM.Ufakt))})
                                arlSqlHab.Add(New Object() {"UFAKT_MWH", If(objHabUfakt.MWH.Ufakt = "", "", CDec(objHabUfakt.MWH.Ufakt))})
                                arlSqlHab.Add(New Object() {"UFAKT_TRANSP", If(objHabUfakt.TRANSP.Ufakt = "", "", CDec(objHabUfakt.TRANSP.Ufakt))})
                                arlSqlHab.Add(New Object() {"UFAKT_LUTRO", If(objHabUfakt.LUTRO.Ufakt = "", "", CDec(objHabUfakt.LUTRO.Ufakt))})
                                arlSqlHab.Add(New Object() {"MANUEL_RM_UFAKT", If(objHabUfakt.RM.Manual, 1, 0)})
                                arlSqlHab.Add(New Object() {"MANUEL_ATTO_UFAKT", If(objHabUfakt.ATTO.Manual, 1, 0)})
                                arlSqlHab.Add(New Object() {"MANUEL_SRM_UFAKT", If(objHabUfakt.SRM.Manual, 1, 0)})
                                arlSqlHab.Add(New Object() {"MANUEL_MWH_UFAKT", If(objHabUfakt.MWH.Manual, 1, 0)})
                                arlSqlHab.Add(New Object() {"MANUEL_TRANSP_UFAKT", If(objHabUfakt.TRANSP.Manual, 1, 0)})
                                arlSqlHab.Add(New Object() {"MANUEL_LUTRO_UFAKT", If(objHabUfakt.LUTRO.Manual, 1, 0)})
                            End If
                        End If

                        ' The change date and user are appended only when at least one column was
                        ' queued, so records with nothing recalculated get no update.
                        If arlSqlHab.Count <> 0 Then
                            Dim arlUpdAnderung As String() = New String() {"DATUM_ANDERUNG", "GETDATE()"}
                            arlSqlHab.Add(arlUpdAnderung)

                            Dim arlUpdAnderung_User As Object() = New Object() {"ID_USERS_ANDERUNG", ID_User}
                            arlSqlHab.Add(arlUpdAnderung_User)

                            ' ExecuteFormatSQL takes the pairs as an n×2 array keyed by HAB.ID.
                            ' For example, three recalculated columns plus the two audit pairs
                            ' give rows 0 to 4, with the column name at index 0 and the value at
                            ' index 1.
                            Dim arlSql_Vend(arlSqlHab.Count - 1, 1) As Object
                            For r As Integer = 0 To arlSqlHab.Count - 1
                                arlSql_Vend(r, 0) = arlSqlHab(r)(0)
                                arlSql_Vend(r, 1) = arlSqlHab(r)(1)
                            Next

                            ExecuteFormatSQL("HAB", "ID", rowHab("ID"), arlSql_Vend)
                        End If
                    Next
                    tblHab = Nothing
                End If
            End If
        Next

        ' Runs once per distinct non-NULL ID_AUFTRAG_KOPF among the selected records, with
        ' UpdateHabRechdataFromAuftrag limited to HAB rows in #tmp_Ander.
        If blnGenUpdRechnungsdaten Then
            Dim tblAufKopf As DataTable = Table("SELECT ID_AUFTRAG_KOPF FROM HAB WHERE ID_AUFTRAG_KOPF IS NOT NULL AND HAB.ID IN (SELECT ID FROM #tmp_Ander) GROUP BY ID_AUFTRAG_KOPF")
            For r As Integer = 0 To tblAufKopf.Rows.Count - 1
                UpdateHabRechdataFromAuftrag(tblAufKopf.Rows(r)("ID_AUFTRAG_KOPF"), "HAB.ID IN (SELECT ID FROM #tmp_Ander)")
            Next
            tblAufKopf = Nothing
        End If

        ' SetVertragArray is scoped to the selected records and runs only when the second scan
        ' found an unlocked PREIS_EINH or ID_VERTRAG_KOPF list.
        If blnExec_Vertragsmodule Then
            SetVertragArray(Me, "HAB.ID IN (SELECT ID FROM #tmp_Ander) ", 0, "SERIENANDERUNG")
        End If

        ' Fill_HabZertifikate runs only if the HAB_RECH_DATA statements returned at least one row
        ' in total.
        If lngCount_Hab_Z > 0 Then
            Fill_HabZertifikate(" HAB.ID IN ( SELECT ID FROM #tmp_Ander )", "SERIENANDERUNG")
        End If

        If arlSql.Count > 0 Then 'When singel only update, bolChange isn't set yet
            bolChange = True
        End If
        If lngCount_Kopf = -1 Then lngCount_Kopf = 0
        If lngCount_Los = -1 Then lngCount_Los = 0
        If lngCount_Poler = -1 Then lngCount_Poler = 0
        If lngCount_Hab = -1 Then lngCount_Hab = 0
        ' IDHabKopf_ifOnlyOne receives the ID_HAB_KOPF when all selected records share exactly
        ' one, and 0 when they span several or none.
        Dim tblHabKopf As DataTable = Table("SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)")
        If tblHabKopf.Rows.Count = 1 Then
            IDHabKopf_ifOnlyOne = tblHabKopf.Rows(0)("ID_HAB_KOPF")
        Else
            IDHabKopf_ifOnlyOne = 0
        End If
        ' A HAB_KOPF log entry is written for each distinct ID_HAB_KOPF of the selection, but only
        ' when a HAB_KOPF statement ran.
        If lngCount_Kopf > 0 Then
            For i As Integer = 0 To tblHabKopf.Rows.Count - 1
                C_hab_Log.LogKopf(C_hab_Log.LogAktion.UPDATE, tblHabKopf.Rows(i)("ID_HAB_KOPF").ToString)
            Next
        End If
        tblHabKopf = Nothing

        ' The same rule applies to HAB_LOS_KOPF and POLTER: one UPDATE log entry per distinct
        ' referenced ID, only if a statement for that table ran.
        If lngCount_Los > 0 Then
            Dim tblLosKopf As DataTable = Table("SELECT DISTINCT ID_LOS_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)")
            For i As Integer = 0 To tblLosKopf.Rows.Count - 1
                C_hab_Log.LogLos(C_hab_Log.LogAktion.UPDATE, tblLosKopf.Rows(i)("ID_LOS_KOPF").ToString)
            Next
            tblLosKopf = Nothing
        End If

        If lngCount_Poler > 0 Then
            Dim tblPol As DataTable = Table("SELECT DISTINCT ID_POLTER FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)")
            For i As Integer = 0 To tblPol.Rows.Count - 1
                C_hab_Log.LogPolter(C_hab_Log.LogAktion.UPDATE, tblPol.Rows(i)("ID_POLTER").ToString)
            Next
            tblPol = Nothing
        End If

        'Update 20200302
        strOldIdCall = ""
        ' Every selected record gets an UPDATE log entry whichever tables changed, and its ID is
        ' appended to strOldIdCall; IDs 17, 23 and 40 give "17,23,40".
        Dim tblHabLog As DataTable = Table("SELECT ID FROM #tmp_Ander")
        For i As Integer = 0 To tblHabLog.Rows.Count - 1
            strOldIdCall &= IIf(strOldIdCall = "", "", ",") & tblHabLog.Rows(i)("ID").ToString
            C_hab_Log.LogHds(C_hab_Log.LogAktion.UPDATE, tblHabLog.Rows(i)("ID").ToString)
        Next
        tblHabLog = Nothing
        'End of update 20200302

        'Update 20200413
        'Do it after the log to avoid duplicated data in cust_wfp_HAB_LOG
        If lngCount_Hab > 0 AndAlso strOldIdCall <> "" Then
            ' The procedure receives the user, the ACL and the comma-separated ID list; the
            ' NVARCHAR parameter size is the list's own length, so it grows with the selection.
            Dim cmd() As SqlParameter = {
                    ParBindInt32("pID_USERS", ID_User),
                    ParBindInt32("pID_ACL", ID_ACL),
                    ParBindNVarCh("pIDS_HAB", strOldIdCall.Length, strOldIdCall)
                }
            Table("cust_wfp_HAB_SERIENANDERUNG_UPD", cmd)
        End If
        'End of Update 20200413

        Meldung("IN-HE-09{" & lngCount_Kopf & "}{" & lngCount_Los & "}{" & lngCount_Poler & "}{" & lngCount_Hab & "}{" & lngCount_Hab_Z & "}", ucMssgBoxTyp.Information)

        ' The summary before this passes five counts in braces; one HAB_KOPF and 12 records with
        ' nothing else give IN-HE-09{1}{0}{0}{12}{0}. ValueDataRelated runs last, then True is
        ' returned.
        ValueDataRelated()
        Return True

    End Function

End Class
