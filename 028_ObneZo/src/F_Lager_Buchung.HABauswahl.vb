' Synchronises the stock bookings of the current booking header with the records chosen in a
' selection form, and lets the user open the certificate form for the focused booking. The
' selection handler opens the picker and rebuilds the header's inbound bookings in one SQL batch.
' It then calls a stored procedure for every booking the batch changed or created, and refreshes
' the grid. When the form first appears with no stock location and an empty grid, the selection
' handler runs on its own.
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports DorlaVex

Partial Public Class F_Lager_Buchung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiHABauswahl_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHABauswahl.ItemClick


        ' A read-only form shows an error message and stops before any selection form opens or any
        ' data is touched.
        If bolReadOnly Then

            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub

        End If

        ' The picker gets the header ID and the short code of the current stock location; if
        ' RunMDI returns False, nothing is rebuilt.
        Dim F As New F_IZ_Ribb
        If F.RunMDI("LAGER_HDS", IdLagerBuchungKopf, False, C_Data.Table("SELECT KURZ FROM T_LAGER WHERE ID = " & IdT_LagerActual).Rows(0)(0).ToString) = False Then
            F.Dispose()
            Exit Sub
        End If
        F.Dispose()

        ' The batch clears the LAGER_HAB links and totals LAGER_HAB per calendar day and catalog
        ' item into #LB1. Inbound bookings not fed from another location go into #LB2. Bookings
        ' with no matching total are deleted. For duplicate day/item pairs only the lowest ID is
        ' kept. Certificate rows are deleted before their bookings. Changed quantities are
        ' updated, missing pairs inserted, and LAGER_HAB relinked. Example: 3 and 4 units of item
        ' 5 on one day give 7, so a booking holding 6 is set to 7 and its ID is returned.
        Dim szSql As String = "declare @ID_NEW table (ID int)
UPDATE LAGER_HAB SET ID_LAGERBUCHUNG = NULL WHERE ID_LAGERBUCHUNG_KOPF = " & IdLagerBuchungKopf & "
SELECT CAST(LAGER_HAB.DATUM as date) DATUM , LAGER_HAB.ID_WARENKATALOG,SUM(LAGER_HAB.MENGE) MENGE INTO #LB1 FROM LAGER_HAB WHERE LAGER_HAB.ID_LAGERBUCHUNG_KOPF = " & IdLagerBuchungKopf & " GROUP BY CAST(LAGER_HAB.DATUM as date),LAGER_HAB.ID_WARENKATALOG
SELECT LAGERBUCHUNG.ID, CAST(LAGERBUCHUNG.DATUM_BUCHUNG as date) DATUM,LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG INTO #LB2 FROM LAGERBUCHUNG LEFT JOIN LAGERBUCHUNG_VON_ZU ON LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU = LAGERBUCHUNG.ID LEFT JOIN LAGERBUCHUNG F ON F.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON WHERE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NOT NULL AND LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF = " & IdLagerBuchungKopf & " AND F.ID_T_LAGER IS NULL
DELETE FROM LAGERBUCHUNG_ZERT WHERE ID_LAGERBUCHUNG IN (SELECT #LB2.ID FROM #LB2 LEFT JOIN #LB1 ON #LB1.DATUM = #LB2.DATUM AND #LB1.ID_WARENKATALOG = #LB2.ID_T_WARENKATALOG_ZUGANG WHERE #LB1.ID_WARENKATALOG IS NULL)
DELETE FROM LAGERBUCHUNG WHERE ID IN (SELECT #LB2.ID FROM #LB2 LEFT JOIN #LB1 ON #LB1.DATUM = #LB2.DATUM AND #LB1.ID_WARENKATALOG = #LB2.ID_T_WARENKATALOG_ZUGANG WHERE #LB1.ID_WARENKATALOG IS NULL)
DELETE FROM #LB2 WHERE ID IN (SELECT #LB2.ID FROM #LB2 LEFT JOIN LAGERBUCHUNG ON LAGERBUCHUNG.ID = #LB2.ID WHERE LAGERBUCHUNG.ID IS NULL)
-------------odstranenie duplicit
DELETE FROM LAGERBUCHUNG_ZERT WHERE ID_LAGERBUCHUNG IN (SELECT #LB2.ID FROM #LB2 LEFT JOIN (SELECT MIN(ID) ID FROM #LB2 GROUP BY DATUM,ID_T_WARENKATALOG_ZUGANG) A ON A.ID = #LB2.ID WHERE A.ID IS NULL)
DELETE FROM LAGERBUCHUNG WHERE ID IN  (SELECT #LB2.ID FROM #LB2 LEFT JOIN (SELECT MIN(ID) ID FROM #LB2 GROUP BY DATUM,ID_T_WARENKATALOG_ZUGANG) A ON A.ID = #LB2.ID WHERE A.ID IS NULL)
DELETE FROM #LB2        WHERE ID IN  (SELECT #LB2.ID FROM #LB2 LEFT JOIN (SELECT MIN(ID) ID FROM #LB2 GROUP BY DATUM,ID_T_WARENKATALOG_ZUGANG) A ON A.ID = #LB2.ID WHERE A.ID IS NULL)
UPDATE LAGERBUCHUNG SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",DATUM_ANDERUNG = GETDATE(),MENGE_ZUGANG = MAIN.MENGE  OUTPUT INSERTED.ID into @ID_NEW  FROM LAGERBUCHUNG INNER JOIN (SELECT LAGERBUCHUNG.ID,#LB1.MENGE FROM #LB2 INNER JOIN #LB1 ON #LB1.DATUM = #LB2.DATUM AND #LB1.ID_WARENKATALOG = #LB2.ID_T_WARENKATALOG_ZUGANG INNER JOIN LAGERBUCHUNG ON LAGERBUCHUNG.ID = #LB2.ID WHERE ISNULL(#LB1.MENGE,0) <> ISNULL(LAGERBUCHUNG.MENGE_ZUGANG,0)) MAIN ON LAGERBUCHUNG.ID = MAIN.ID
INSERT INTO LAGERBUCHUNG (ID_USERS,ID_USERS_ANDERUNG,ID_LAGERBUCHUNG_KOPF,ID_T_LAGER,MENGE_ZUGANG,ID_T_WARENKATALOG_ZUGANG,DATUM_BUCHUNG)  OUTPUT INSERTED.ID into @ID_NEW  SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & "," & IdLagerBuchungKopf & "," & IdT_LagerActual & ",#LB1.MENGE,#LB1.ID_WARENKATALOG,#LB1.DATUM FROM #LB1 LEFT JOIN #LB2 ON #LB1.DATUM = #LB2.DATUM AND #LB1.ID_WARENKATALOG = #LB2.ID_T_WARENKATALOG_ZUGANG WHERE #LB2.ID IS NULL
UPDATE LAGER_HAB SET ID_LAGERBUCHUNG = LAGERBUCHUNG.ID FROM LAGER_HAB LEFT JOIN LAGERBUCHUNG ON LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NOT NULL AND LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF = " & IdLagerBuchungKopf & " AND CAST(LAGERBUCHUNG.DATUM_BUCHUNG as date) = CAST(LAGER_HAB.DATUM as date) AND LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG = LAGER_HAB.ID_WARENKATALOG LEFT JOIN LAGERBUCHUNG_VON_ZU ON LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU = LAGERBUCHUNG.ID LEFT JOIN LAGERBUCHUNG F ON F.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON WHERE F.ID_T_LAGER IS NULL AND LAGER_HAB.ID_LAGERBUCHUNG_KOPF = " & IdLagerBuchungKopf & "
 SELECT ID FROM @ID_NEW "
        ' If the same session still holds these temp tables from an earlier run, SELECT INTO would
        ' fail, so they are dropped first.
        C_Data.ExecuteSQL("if object_id('tempdb..#LB1') is not null drop table #LB1")
        C_Data.ExecuteSQL("if object_id('tempdb..#LB2') is not null drop table #LB2")
        Dim dtMain As DataTable = C_Data.Table(szSql)
        ' Only IDs written to @ID_NEW by the UPDATE or INSERT come back, so unchanged bookings
        ' skip the procedure.
        For i = 0 To dtMain.Rows.Count - 1
            C_Data.ExecuteSQL("cust_wfp_LAGERBUCHUNG_UPD", C_Data.ParBindInt32("pID_LAGERBUCHUNG", dtMain.Rows(i).Item("ID")),
                                                           C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                           C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
        Next
        dtMain = Nothing

        C_Data.ExecuteSQL("if object_id('tempdb..#LB1') is not null drop table #LB1")
        C_Data.ExecuteSQL("if object_id('tempdb..#LB2') is not null drop table #LB2")
        ' The change flag is set even when the batch altered no rows.
        bolChange = True
        RefreshGrid(0)
    End Sub

    ''' <summary>
    ''' A new, empty booking form goes straight to the selection instead of waiting for a click.
    ''' </summary>
    Private Sub F_Lager_Buchung_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If IdT_Lager = 0 AndAlso gvLager.RowCount = 0 Then
            bbiHABauswahl.PerformClick()
        End If
    End Sub

    Private Sub bbiZert_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZert.ItemClick
        ' The variable named row holds the focused booking's ID, not a row index.
        Dim row As Integer = CInt(gvLager.GetFocusedRowCellValue("ID"))

        Dim F As New F_Lager_Zert
        ' The grid refresh, button enabling and change flag happen only when the certificate
        ' form's Run returns True, and the refresh receives that ID.
        If F.Run(False, "", row) Then
            RefreshGrid(row)
            EnableButtons(True)
            bolChange = True
        End If
        F.Dispose()

    End Sub
End Class
