' Saves, deletes and edits stock transfers in this booking form, where each transfer is a pair of
' LAGERBUCHUNG rows: an issue booked against IdT_Lager and a receipt booked against
' IdT_LagerActual, linked by a LAGERBUCHUNG_VON_ZU row. Changing the article or either quantity
' recomputes the issuing store's stock and average unit price, then derives the receipt price.
' Saving writes the receipt first, then the issue, each followed by the update procedure, and
' links the two only for a new transfer. Save and delete both end by refreshing the grid and
' setting bolChange.
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports ValvaLia

Partial Public Class F_Lager_Buchung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiSpeichern_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim strSQL As String
        Dim strSQLFormat As String
        Dim strSQLValue As Object(,)
        Dim strIDCommand As String

        uchQualitat.ValueCheck()

        If C_Layout.RequiredCheckDX("", gcData) = False Then Exit Sub

        Dim intID_Zugang As Integer = 0           'nicht belegen
        Dim intID_Abgang As Integer = 0           'nicht belegen

        ' An empty Tag means an existing transfer is being edited: the focused grid row is the
        ' receipt, and its ID_LAGERBUCHUNG_VON column holds the matching issue. Otherwise both IDs
        ' stay 0 and both rows are inserted.
        If bbiNeu.Tag = "" Then
            intID_Zugang = gvLager.GetFocusedRowCellValue("ID")
            intID_Abgang = gvLager.GetFocusedRowCellValue("ID_LAGERBUCHUNG_VON")
        End If

        If ucnMenge1.Value = 0 Then
            C_MssgBox.Meldung("FE-G1-41{" & ucnMenge1.ValueCaption & "}{" & c_format.to_string(0, "0.00") & "}", ucMssgBoxTyp.Critical, "", "")
            ucnMenge1.Focus()
            Exit Sub
        End If

        ' ucnLagerStand already shows the stock left after the issue quantity, as set in
        ' uchQualitat_ValueChanged. An empty value means no stock figure was found, and a negative
        ' one means the issue exceeds the stock. Both cases abort with focus on whichever quantity
        ' field the user can edit.
        If ucnLagerStand.Value = "" Then
            C_MssgBox.Meldung("FE-HE-26{" & c_format.to_string(0, "0.000") & " " & lcMe2.Text & "}", ucMssgBoxTyp.Critical, "", "")
            If ucnMenge2.ValueLock = True Then
                ucnMenge1.Focus()
            Else
                ucnMenge2.Focus()
            End If
            Exit Sub
        End If

        If CDec(ucnLagerStand.Value) < 0 Then
            C_MssgBox.Meldung("FE-HE-26{" & ucnLagerStand.Value & " " & lcMe2.Text & "}", ucMssgBoxTyp.Critical, "", "")
            If ucnMenge2.ValueLock = True Then
                ucnMenge1.Focus()
            Else
                ucnMenge2.Focus()
            End If
            Exit Sub
        End If

        strSQL = "LAGERBUCHUNG"
        strSQLFormat = "ID"
        strIDCommand = intID_Zugang
        ' The column names chosen through IIf differ between insert and update. Creator, header
        ' and store get a name only when the ID is 0, and the change date only when it is not.
        strSQLValue = {{IIf(intID_Zugang = 0, "ID_USERS", ""), C_SharedData.ID_User},
                       {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                       {IIf(intID_Zugang = 0, "", "DATUM_ANDERUNG"), "GETDATE()"},
                       {IIf(intID_Zugang = 0, "ID_LAGERBUCHUNG_KOPF", ""), IdLagerBuchungKopf},
                       {IIf(intID_Zugang = 0, "ID_T_LAGER", ""), IdT_LagerActual},
                       {"MENGE_ZUGANG", ucnMenge1},
                       {"ID_T_WARENKATALOG_ZUGANG", uchQualitat},
                       {"PREIS_EINH_ZUGANG", ucnPreisEinh1},
                       {"DATUM_BUCHUNG", c_format.TransDateTime_toSQL(ucdDatum.Value & " " & teInventur.Text)}}


        C_Layout.ExecuteFormatSQL(strSQL, strSQLFormat, strIDCommand, strSQLValue)
        ' The receipt ID is taken back from strIDCommand after the call, so a new receipt's ID is
        ' known here. The update procedure, the link row and RefreshGrid all use it.
        intID_Zugang = strIDCommand

        ' The update procedure runs once for each booking row, right after that row is written.
        C_Data.ExecuteSQL("cust_midetor_LAGERBUCHUNG_UPD", C_Data.ParBindInt32("pID_LAGERBUCHUNG", intID_Zugang),
                 C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                 C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))

        strSQL = "LAGERBUCHUNG"
        strSQLFormat = "ID"
        strIDCommand = intID_Abgang
        ' This has the same shape as the receipt, but the issue is booked against IdT_Lager and
        ' uses the issue quantity and the issue unit price from ucnPreisEinh2.
        strSQLValue = {{IIf(intID_Abgang = 0, "ID_USERS", ""), C_SharedData.ID_User},
                       {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                       {IIf(intID_Abgang = 0, "", "DATUM_ANDERUNG"), "GETDATE()"},
                       {IIf(intID_Abgang = 0, "ID_LAGERBUCHUNG_KOPF", ""), IdLagerBuchungKopf},
                       {IIf(intID_Abgang = 0, "ID_T_LAGER", ""), IdT_Lager},
                       {"MENGE_ABGANG", ucnMenge2},
                       {"ID_T_WARENKATALOG_ABGANG", uchQualitat},
                       {"PREIS_EINH_ABGANG", ucnPreisEinh2},
                       {"DATUM_BUCHUNG", c_format.TransDateTime_toSQL(ucdDatum.Value & " " & teInventur.Text)}}

        C_Layout.ExecuteFormatSQL(strSQL, strSQLFormat, strIDCommand, strSQLValue)
        intID_Abgang = strIDCommand


        C_Data.ExecuteSQL("cust_midetor_LAGERBUCHUNG_UPD", C_Data.ParBindInt32("pID_LAGERBUCHUNG", intID_Abgang),
                 C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                 C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))


        ' The link row is written only for a new transfer. It needs both IDs, so it must come
        ' after both saves.
        If bbiNeu.Tag = "NEW" Then
            strSQL = "LAGERBUCHUNG_VON_ZU"
            strSQLFormat = "ID"
            strIDCommand = 0
            strSQLValue = {{"ID_LAGERBUCHUNG_VON", intID_Abgang},
                           {"ID_LAGERBUCHUNG_ZU", intID_Zugang}}

            C_Layout.ExecuteFormatSQL(strSQL, strSQLFormat, strIDCommand, strSQLValue)
        End If


        uchQualitat.valueDataTableSQL = ""

        EnableButtons(True)
        ' The grid is reloaded with the receipt focused.
        Call RefreshGrid(intID_Zugang)

        C_Focus.SetFocus(Me, bbiNeu)

        bolChange = True

    End Sub
    Private Sub bbiLoschen_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Dim intID As Integer
        Try
            ' One batch removes the link, then the certificate rows of both bookings, then both
            ' bookings, so child rows go before their parents. Both IDs come from the focused row,
            ' which is the receipt, with its issue in ID_LAGERBUCHUNG_VON.
            C_Data.ExecuteSQL("DELETE FROM LAGERBUCHUNG_VON_ZU WHERE ID = " & gvLager.GetFocusedRowCellValue("ID_LAGERBUCHUNG_VON_ZU") & vbCrLf &
                              "DELETE FROM LAGERBUCHUNG_ZERT WHERE ID_LAGERBUCHUNG IN (" & gvLager.GetFocusedRowCellValue("ID") & "," & gvLager.GetFocusedRowCellValue("ID_LAGERBUCHUNG_VON") & ")" & vbCrLf &
                              "DELETE FROM LAGERBUCHUNG WHERE ID IN (" & gvLager.GetFocusedRowCellValue("ID") & "," & gvLager.GetFocusedRowCellValue("ID_LAGERBUCHUNG_VON") & ")")

        Catch ex As Exception
            ' On failure, the grid, buttons and bolChange are left unchanged.
            C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End Try
        uchQualitat.valueDataTableSQL = ""

        intID = 0
        ' The row is also removed locally so the grid moves focus, and DoEvents lets that change
        ' be processed before the newly focused row is read.
        gvLager.GetFocusedDataRow.Delete()
        Application.DoEvents()

        Dim row As DataRow = gvLager.GetDataRow(gvLager.FocusedRowHandle)
        If gvLager.FocusedRowHandle < 0 Then    'letzten Datensatz geloescht 
            intID = 0
        Else
            ' Otherwise the row that took focus after the delete stays selected after the refresh.
            intID = gvLager.GetFocusedRowCellValue("ID")
        End If

        Call RefreshGrid(intID)
        EnableButtons(True)
        bolChange = True


    End Sub

    Private Sub bbiClose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()

    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Discards edits by reloading the controls from the focused grid row, the same path a
        ' focus change takes.
        gvLager_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub ucnMenge1_ValueChanged() Handles ucnMenge1.ValueChanged

        ' When the issue quantity is locked, it follows the receipt quantity, and the stock figure
        ' is recomputed for it.
        If ucnMenge2.ValueLock = True Then
            ucnMenge2.Value = ucnMenge1.Value
            uchQualitat_ValueChanged()
        End If

        Call CalcPreis1()
    End Sub

    Private Sub uchQualitat_ValueDataSource() Handles uchQualitat.ValueDataSource
        Dim strSQL As String
        Dim intID As Integer

        If bbiNeu.Tag <> "NEW" Then
            intID = gvLager.GetFocusedRowCellValue("ID")
        End If

        ' Only articles assigned to the receiving store IdT_LagerActual are offered.
        strSQL = "SELECT WARENKATALOG.ID,WARENKATALOG.KURZ" &
                 " FROM TSP_LAGER_ARTIKEL" &
                 " INNER JOIN WARENKATALOG ON WARENKATALOG.ID = TSP_LAGER_ARTIKEL.ID_WARENKATALOG" &
                 " WHERE TSP_LAGER_ARTIKEL.ID_T_LAGER = " & IdT_LagerActual &
                 " ORDER BY WARENKATALOG.KURZ"

        C_Comm.uchSQL(uchQualitat, strSQL)

    End Sub

    Private Sub uchQualitat_ValueChanged() Handles uchQualitat.ValueChanged
        Dim strSQL As String
        Dim intID As Integer = 0

        If bbiNeu.Tag <> "NEW" Then
            intID = gvLager.GetFocusedRowCellValue("ID")
        End If

        ' Computes the article's stock in the issuing store IdT_Lager. Postings without an
        ' inventory header count receipts as positive and issues as negative, each valued at
        ' quantity times unit price. The rows of that store's latest inventory are added to these.
        ' When editing, the issue linked to the focused receipt is left out, so the transfer being
        ' edited does not count against itself. The join keeps only articles that are also
        ' assigned to IdT_LagerActual.
        strSQL = "SELECT SUM(MAIN.MENGE) RESTMENGE,SUM(ROUND(MAIN.PREIS,2)) PREIS" &
                 " FROM (SELECT CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG ELSE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG END ID_T_WARENKATALOG" &
                 ",(CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN -1*LAGERBUCHUNG.MENGE_ABGANG ELSE LAGERBUCHUNG.MENGE_ZUGANG END) MENGE" &
                 ",(CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN -1*LAGERBUCHUNG.MENGE_ABGANG*LAGERBUCHUNG.PREIS_EINH_ABGANG ELSE LAGERBUCHUNG.MENGE_ZUGANG*LAGERBUCHUNG.PREIS_EINH_ZUGANG END) PREIS" &
                 " FROM LAGERBUCHUNG" &
                 " LEFT JOIN LAGERBUCHUNG_VON_ZU ON LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON = LAGERBUCHUNG.ID" &
                 " WHERE LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF IS NULL AND LAGERBUCHUNG.ID_T_LAGER = " & IdT_Lager &
                 IIf(intID = 0, "", " AND ISNULL(LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU,0) <> " & intID) &
                 " UNION ALL" &
                 " SELECT ID_T_WARENKATALOG,MENGE,MENGE*LAGERINVENTURBUCHUNG.PREIS_EINH FROM LAGERINVENTURBUCHUNG WHERE ID_LAGERINVENTUR_KOPF IN (SELECT MAX(ID) FROM LAGERINVENTUR_KOPF WHERE ID_T_LAGER = " & IdT_Lager & ")) MAIN" &
                 " INNER JOIN TSP_LAGER_ARTIKEL ON TSP_LAGER_ARTIKEL.ID_WARENKATALOG = MAIN.ID_T_WARENKATALOG AND TSP_LAGER_ARTIKEL.ID_T_LAGER = " & IdT_LagerActual &
                 " WHERE MAIN.ID_T_WARENKATALOG = " & uchQualitat.ValueID

        ucnLagerStand.ValueCaption = "Lagerstand" & IIf(uchQualitat.Value = "", "", " (" & uchQualitat.Value & ")")
        If uchQualitat.ValueID = "" Then
            ucnLagerStand.Value = ""
            ucnPreisEinh2.Value = ""
        Else
            Dim dataTable As DataTable = C_Data.Table(strSQL)
            If dataTable.Rows.Count = 0 Then
                ucnLagerStand.Value = ""
                ucnPreisEinh2.Value = ""
            Else
                ucnLagerStand.Value = c_format.to_string(dataTable.Rows(0).Item("RESTMENGE"), "0.000")
                If dataTable.Rows(0).Item("PREIS").ToString() <> "" AndAlso ucnLagerStand.Value <> "" AndAlso ucnLagerStand.Value <> 0 Then
                    ' The average unit price is total value divided by stock; for example, a value
                    ' of 25.00 over 10.000 gives 2.500000. It is left empty when the stock is
                    ' zero, so no division by zero happens.
                    ucnPreisEinh2.Value = c_format.to_string(dataTable.Rows(0).Item("PREIS") / CDec(ucnLagerStand.Value), "0.000000")
                Else
                    ucnPreisEinh2.Value = ""
                End If
            End If
            dataTable = Nothing
        End If

        Call CalcPreis1()

        If ucnMenge2.Value <> "" Then
            ' The shown stock becomes what remains after this issue; for example, 10.000 available
            ' minus 4 gives 6.000. The save handler rejects a negative result.
            ucnLagerStand.Value = c_format.to_string(CDec(IIf(ucnLagerStand.Value = "", 0, ucnLagerStand.Value)) - CDec(ucnMenge2.Value), "0.000")
        End If

    End Sub

    ''' <summary>
    ''' The receipt unit price keeps the transfer's value: issue price times issue quantity divided
    ''' by receipt quantity. For example, 4 units at 2.500000 received as 5 units gives 2.000000.
    ''' Any missing input, or a quantity of zero or less, leaves the price empty, and equal
    ''' quantities copy the issue price unchanged.
    ''' </summary>
    Private Sub CalcPreis1()
        If ucnPreisEinh2.Value = "" Then
            ucnPreisEinh1.Value = ""
        ElseIf ucnMenge1.Value = "" OrElse CDec(ucnMenge1.Value) <= 0 Then
            ucnPreisEinh1.Value = ""
        ElseIf ucnMenge2.Value = "" OrElse CDec(ucnMenge2.Value) <= 0 Then
            ucnPreisEinh1.Value = ""
        ElseIf ucnMenge1.Value = ucnMenge2.Value Then
            ucnPreisEinh1.Value = ucnPreisEinh2.Value
        Else
            ucnPreisEinh1.Value = c_format.to_string(CDec(ucnPreisEinh2.Value) * CDec(ucnMenge2.Value) / CDec(ucnMenge1.Value), "0.000000")
        End If

    End Sub

    Private Sub ucnMenge2_ValueChanged() Handles ucnMenge2.ValueChanged
        ' Recomputes the remaining stock for the new issue quantity before recalculating the
        ' receipt price.
        uchQualitat_ValueChanged()
        Call CalcPreis1()
    End Sub

    Private Sub bbiExport_ItemClick_1(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExport.ItemClick

    End Sub
End Class
