' Keeps the marketing grid (gvVermData) of a CIM head and the head's status flags in sync with the
' database. The grid is bound to a DataView whose rows carry one address category each. Lookups,
' validation and contract help fill their cells, and Save_Vermarktung writes every row to
' CIM_RECH_DATA by inserting a missing row and then updating it. IS_VISIBLE is shared by
' filtering, saving and the incoterm fill, and AllowEditColumns is shared by cell drawing and
' contract help. Each status check item consults CustPrufungOnBitAction before writing and sets
' bolChange afterwards.
Imports LanviVo.C_SharedData
Imports DorlaVex
Imports JalviVia.C_GridDX
Imports MidetorNGgen.C_Selection
Imports LanreTo.C_AppSettings
Imports WfpNGgen.C_Selection

Partial Public Class F_CIM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Methoden zum Speichern der Inland, Ausland. Binnenverkehr - daten"

    ''' <summary>
    ''' Writes each grid row to CIM_RECH_DATA for the current head and returns True when at least
    ''' one row was written. It finishes by deleting all-empty rows and reloading the grid.
    ''' </summary>
    Public Function Save_Vermarktung() As Boolean
        ' Commits a pending cell edit into the DataView, so the value being typed is included in
        ' the save.
        gvVermData.CloseEditor()
        Dim bCheck As Boolean = False

        Dim dvVerm As DataView = TryCast(gvVermData.DataSource, DataView)
        ' Walks the DataView rather than the grid, so rows hidden by gvVermData_CustomRowFilter
        ' (IS_VISIBLE other than 1) are saved as well.
        For i = 0 To dvVerm.Count - 1
            Dim dtrw As DataRow
            dtrw = dvVerm.Item(i).Row

            Dim SQL = ""
            ' Builds the SET fragment of the later UPDATE, each part starting with a comma. Any
            ' column whose source is DBNull, and every column of a row with IS_VISIBLE = 2, is
            ' written as NULL.
            For j = 1 To 3
                Select Case j
                    Case 1
                        SQL = SQL & ",CIM_RECH_DATA.ID_ADR = " & IIf(IsDBNull(dtrw.Item("ADR_ID")) OrElse dtrw.Item("IS_VISIBLE") = 2, "NULL", dtrw.Item("ADR_ID")) _
                                  & ",CIM_RECH_DATA.ID_VERTRAG_KOPF = " & IIf(IsDBNull(dtrw.Item("VERTRAG_KOPF_ID")) OrElse dtrw.Item("IS_VISIBLE") = 2, "NULL", dtrw.Item("VERTRAG_KOPF_ID"))
                    Case 2
                        ' Replaces the decimal comma with a dot so the price is a valid SQL
                        ' number, e.g. "12,5" becomes 12.5.
                        SQL = SQL & ",CIM_RECH_DATA.PREIS_EINH = " & IIf(IsDBNull(dtrw.Item("PREIS_EINH")) OrElse dtrw.Item("IS_VISIBLE") = 2, "NULL", dtrw.Item("PREIS_EINH").ToString().Replace(",", "."))
                    Case 3
                        SQL = SQL & ",CIM_RECH_DATA.ID_T_ME = " & IIf(IsDBNull(dtrw.Item("T_ME_ID")) OrElse dtrw.Item("IS_VISIBLE") = 2, "NULL", dtrw.Item("T_ME_ID"))
                End Select
            Next

            ' The loop above always appends text, so this branch runs for every row, and bCheck
            ' becomes True whenever the view has any rows.
            If SQL <> "" Then
                bCheck = True
                ' The INSERT that follows anti-joins a one-row derived table against CIM_RECH_DATA
                ' on head and category. It adds a row only when that pair does not exist yet, so
                ' the UPDATE below always has a target and repeated saves create no duplicates.
                Dim tkId As Integer = dtrw.Item("T_KAT_ADRESS_ID")

                ' Insert
                C_Data.ExecuteSQL(" INSERT INTO CIM_RECH_DATA (ID_CIM_KOPF,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG) SELECT MAIN.ID_CIM_KOPF,MAIN.ID_T_KAT_ADRESS,MAIN.ID_USERS,MAIN.ID_USERS_ANDERUNG " _
                                  & " FROM ( SELECT " & IdCIM_Kopf & " ID_CIM_KOPF," & tkId & " ID_T_KAT_ADRESS ," & ID_User & " ID_USERS ," & ID_User & " ID_USERS_ANDERUNG ) AS MAIN  LEFT JOIN CIM_RECH_DATA ON CIM_RECH_DATA.ID_CIM_KOPF = MAIN.ID_CIM_KOPF" _
                                  & " AND CIM_RECH_DATA.ID_T_KAT_ADRESS = " & tkId & " WHERE CIM_RECH_DATA.ID_CIM_KOPF is null" _
                                  & " AND  CIM_RECH_DATA.ID_T_KAT_ADRESS IS NULL ")

                ' Stamps the changing user and time and applies the SET fragment. The "=0" prefix
                ' keeps the condition numeric, e.g. head 57 yields "=057", which equals 57.
                C_Data.ExecuteSQL("UPDATE CIM_RECH_DATA" _
                                  & " SET ID_USERS_ANDERUNG = " & ID_User & ",DATUM_ANDERUNG = GETDATE()" & SQL _
                                  & " WHERE CIM_RECH_DATA.ID_T_KAT_ADRESS = " & tkId & " AND CIM_RECH_DATA.ID_CIM_KOPF =0" & IdCIM_Kopf)
            End If
        Next

        ' The DELETE filters only on the four data columns, so it removes every CIM_RECH_DATA row
        ' in which all four are NULL, including rows that were just set to NULL.
        If bCheck Then
            C_Data.ExecuteSQL("DELETE FROM CIM_RECH_DATA " _
                               & " WHERE ID_ADR IS NULL And PREIS_EINH IS NULL And ID_T_ME IS NULL And ID_VERTRAG_KOPF IS NULL ")
        End If

        ' Reloads the grid so it shows the stored state after insert, update and delete.
        RefreshGrid_Vermarktung()
        Return bCheck
    End Function

    ''' <summary>
    ''' On a change of transport means, FillParameters runs first, then the price of each of the
    ''' three controls (Inland, Ausland, Binnen) is refreshed.
    ''' </summary>
    Private Sub uchTransportmittel_ValueChanged() Handles uchTransportmittel.ValueChanged
        FillParameters()
        ucCIM_Inland.RefreshPreis()
        ucCIM_Ausland.RefreshPreis()
        ucCIM_Binnen.RefreshPreis()
    End Sub

    ''' <summary>
    ''' On a change of the KV contract, parameters are refilled and each of the three controls is
    ''' notified through VertragKV_Changed instead of a price refresh.
    ''' </summary>
    Private Sub uchVertragKV_ValueChanged() Handles uchVertragKV.ValueChanged
        FillParameters()
        ucCIM_Inland.VertragKV_Changed()
        ucCIM_Ausland.VertragKV_Changed()
        ucCIM_Binnen.VertragKV_Changed()
    End Sub

    ''' <summary>
    ''' A change of the issue date goes through the same steps as a change of transport means.
    ''' </summary>
    Private Sub ucdAusstellungsdatum_ValueChanged() Handles ucdAusstellungsdatum.ValueChanged
        FillParameters()
        ucCIM_Inland.RefreshPreis()
        ucCIM_Ausland.RefreshPreis()
        ucCIM_Binnen.RefreshPreis()
    End Sub
    ''' <summary>
    ''' Resolves a typed transport number to a transport means and fills uchTransportmittel from it.
    ''' An empty entry does nothing.
    ''' </summary>
    Private Sub uctTransportmittelNr_ValueChanged() Handles uctTransportmittelNr.ValueChanged
        If uctTransportmittelNr.Value <> "" Then
            ' Quotes are doubled for the SQL literal. Prefixing "0" turns a NULL result (empty
            ' string) into 0 and leaves a found id unchanged, e.g. "17" becomes "017", which is
            ' 17.
            Dim idTransMit As Integer = "0" & C_Data.Table("SELECT dbo.cust_f_midetor_TSP_TRANSPORTMITTEL_GET('" & uctTransportmittelNr.Value.Replace("'", "''") & "')").Rows(0).Item(0).ToString()
            If idTransMit > 0 Then
                Dim dt = C_Data.Table("SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ,T_TRANSPORTMITTEL_GR.LANG " _
             & " FROM T_TRANSPORTMITTEL " _
             & " left join T_TRANSPORTMITTEL_GR on T_TRANSPORTMITTEL_GR.ID= T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR " _
             & " WHERE T_TRANSPORTMITTEL.ID = 0" & idTransMit)
                If dt.Rows.Count > 0 Then
                    ' ID, short code and group long name are written into the lookup field's three
                    ' values.
                    uchTransportmittel.ValueID = dt.Rows(0).Item("ID").ToString()
                    uchTransportmittel.Value = dt.Rows(0).Item("KURZ").ToString()
                    uchTransportmittel.ValueLong = dt.Rows(0).Item("LANG").ToString()

                    ' Calls the change handler directly, so parameters and prices are refreshed
                    ' for the newly set transport means.
                    uchTransportmittel_ValueChanged()
                End If
                dt = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' After an organisation change, asks each of the eight dependent lookup fields to recheck its
    ''' value.
    ''' </summary>
    Private Sub uchAclOrg_ValueChanged() Handles uchAclOrg.ValueChanged
        uchAnnahmescheinNr.ValueCheck()
        uchBereitsmeldungNr.ValueCheck()
        uchVertragKV.ValueCheck()
        uchRelTable1.ValueCheck()
        uchRelTable2.ValueCheck()
        uchRelTable3.ValueCheck()
        uchRelTable4.ValueCheck()
        uchRelTable5.ValueCheck()
    End Sub

    Private Sub xtcEVU_Click(sender As Object, e As EventArgs) Handles xtcEVU.Click
        VisibleButton_EVU()
    End Sub

    ''' <summary>
    ''' Clicking the CIM tab turns the buttons back on, but only when the save button is currently
    ''' disabled.
    ''' </summary>
    Private Sub xtcCIM_Click(sender As Object, e As EventArgs) Handles xtcCIM.Click
        If bbiSpeichern.Enabled = False Then
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' The click has already toggled Checked. A negative check result flips it back and leaves the
    ''' database untouched.
    ''' </summary>
    Private Sub bciFreigaben_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFreigaben.ItemClick
        If C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(IdCIM_Kopf, "CIM", "FREIGABE") < 0 Then
            bciFreigaben.Checked = Not bciFreigaben.Checked
            Exit Sub
        Else
            ' The checked state sets release user and time, and the unchecked state clears both.
            If bciFreigaben.Checked Then
                C_Data.ExecuteSQL("UPDATE CIM_KOPF SET ID_USERS_FREIGABE = " & ID_User & ", DATUM_FREIGABE = GETDATE() WHERE ID = " & IdCIM_Kopf)
            Else
                C_Data.ExecuteSQL("UPDATE CIM_KOPF SET ID_USERS_FREIGABE = NULL, DATUM_FREIGABE = NULL WHERE ID = " & IdCIM_Kopf)
            End If

            ' The head is reloaded before bolChange is set.
            RefreshData()
            bolChange = True
        End If
    End Sub

    Private Sub bcifreigabeFurAbgleich_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bcifreigabeFurAbgleich.ItemClick

        If C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(IdCIM_Kopf, "CIM", "FREIGABE_ABGLEICH") < 0 Then
            bcifreigabeFurAbgleich.Checked = Not bcifreigabeFurAbgleich.Checked
            Exit Sub
        Else
            ' Sets or clears user and time of the release for reconciliation in one statement.
            ' Unlike the other status items, the head is not reloaded afterwards.
            C_Data.ExecuteSQL("UPDATE CIM_KOPF SET ID_USERS_FREIGABE_ABGLEICH = " & If(bcifreigabeFurAbgleich.Checked, ID_User, " NULL") & ", DATUM_FREIGABE_ABGLEICH =  " & If(bcifreigabeFurAbgleich.Checked, " GETDATE() ", " NULL") & " WHERE ID =0" & IdCIM_Kopf)
            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Follows the same check, revert and write pattern for the closed flag, and reloads the head
    ''' afterwards.
    ''' </summary>
    Private Sub BciAbgeschlossen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciAbgeschlossen.ItemClick
        If C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(IdCIM_Kopf, "CIM", "ABGESCHLOSSEN") < 0 Then
            bciAbgeschlossen.Checked = Not bciAbgeschlossen.Checked
            Exit Sub
        Else
            C_Data.ExecuteSQL("UPDATE CIM_KOPF SET ID_USERS_ABGESCHLOSSEN = " & If(bciAbgeschlossen.Checked, ID_User, " NULL") & ", DATUM_ABGESCHLOSSEN =  " & If(bciAbgeschlossen.Checked, " GETDATE() ", " NULL") & " WHERE ID =0" & IdCIM_Kopf)
            bolChange = True
            RefreshData()
        End If
    End Sub

    Private Sub bciStorniert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciStorniert.ItemClick
        ' Undoes the toggle of the click, so the cancelled flag cannot be changed here. Cancelling
        ' goes through bbiStorno.
        bciStorniert.Checked = Not bciStorniert.Checked
    End Sub

    Private Sub bbiStorno_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStorno.ItemClick
        ' Marks the change, reloads the head and re-enables the buttons only when C_CIM.Storno
        ' reports success.
        If C_CIM.Storno(Me, IdCIM_Kopf) Then
            bolChange = True
            RefreshData()
            EnableButtons(True)
        End If
    End Sub
    Private Sub gvVermData_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvVermData.PopupMenuShowing
        AllMenuInVisible(e)
    End Sub

    Private Sub gvVermData_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvVermData.CustomDrawCell
        ' Negative handles are not data rows and are left as drawn.
        If e.RowHandle >= 0 Then
            ' A row whose ID_VERTRAG_KOPF_KV is -1 is painted in the disabled colour in every
            ' column.
            If gvVermData.GetRowCellValue(e.RowHandle, "ID_VERTRAG_KOPF_KV").ToString() = "-1" Then
                CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).Appearance.BackColor = DisabledColor()
            Else
                Select Case e.Column.FieldName
                    ' Only these four editable columns get the per-cell test. A column is greyed
                    ' when AllowEditColumns returns False.
                    Case "ADR_NUMMER", "PREIS_EINH", "T_ME_ID", "VERTRAG_KOPF_NUMMER"
                        If Not AllowEditColumns(e.Column.FieldName, e.RowHandle) Then
                            CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).Appearance.BackColor = DisabledColor()
                        End If
                End Select
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns True when the cell may be edited, despite the name bDisabled. Negative handles give
    ''' False. Price and unit columns additionally need the PREISE_EDIT setting. Each of the four
    ''' columns is then allowed only while its AUFTRAG_ counterpart is empty, e.g. PREIS_EINH with
    ''' AUFTRAG_PREIS_EINH = "" and PREISE_EDIT on gives True. Any other column name gives True.
    ''' </summary>
    Private Function AllowEditColumns(ByVal strColumnName As String, rHandle As Integer) As Boolean
        If rHandle < 0 Then
            Return False
        End If

        Dim bDisabled As Boolean = True

        ' Reads a cell of the given row as a string for the comparisons below.
        Dim colValue = Function(c As String) CStr(gvVermData.GetRowCellValue(rHandle, c))

        If bDisabled Then
            Select Case strColumnName
                Case "PREIS_EINH", "T_ME_ID"
                    bDisabled = GetAppSettings(Of Boolean)("PREISE_EDIT")
            End Select
        End If

        If bDisabled Then
            Select Case strColumnName
                Case "ADR_NUMMER"
                    bDisabled = colValue("AUFTRAG_ADR_ID") = ""
                Case "PREIS_EINH"
                    bDisabled = colValue("AUFTRAG_PREIS_EINH") = ""
                Case "T_ME_ID"
                    bDisabled = colValue("AUFTRAG_T_ME_ID") = ""
                Case "VERTRAG_KOPF_NUMMER"
                    bDisabled = colValue("AUFTRAG_VERTRAG_KOPF_ID") = ""
            End Select
        End If

        Return bDisabled
    End Function

    Private Sub riceVertrag_DoubleClick(sender As Object, e As EventArgs) Handles riceVertrag.DoubleClick
        ' A double click reuses the key handler with the Control key as argument, so both gestures
        ' open the same contract help.
        riceVertrag_KeyUp(sender, New KeyEventArgs(Keys.ControlKey))
    End Sub

    Private Sub riceVertrag_KeyUp(sender As Object, e As KeyEventArgs) Handles riceVertrag.KeyUp

        ' The help returns the chosen contract head id, and 0 leaves the grid unchanged.
        Dim IdVk = c_hab.RechData_GridVertragHelp(Me.ParentForm, ID_ACL, sender, e)

        If IdVk <> 0 Then
            ' Nach Vertrag: die ID_ADR das Feld ID_ADR ausfüllen
            ' --- die Adressien aus dem VK-KV nach T_KAT_ADRESS_ID auslesen
            ' --- in einem Roll.Loop über gridDarstellung die in ID_VK Feld die adressien nach T_KAT_ADRESS_ID_SPALTE ausfüllen mit dem WERT aus dem Roll.Loop

            Dim dtAddress As DataTable = C_Data.Table("SELECT VERTRAG_ABRECH.ID_ADR, VERTRAG_ABRECH.ID_T_KAT_ADRESS ,ADR.KURZBEZEICHNUNG, ADR.NUMMER " _
                                                      & " FROM VERTRAG_ABRECH" _
                                                      & " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_ABRECH.ID_T_KAT_ADRESS" _
                                                      & " LEFT JOIN ADR ON ADR.ID = VERTRAG_ABRECH.ID_ADR" _
                                                      & " WHERE ID_VERTRAG_KOPF = " & IdVk _
                                                      & " ORDER BY VERTRAG_ABRECH.ID")

            ' Each editable row receives the address of the first billing entry, by
            ' VERTRAG_ABRECH.ID, whose category matches the row. Rows without a match, or whose
            ' match has no address, keep their values.
            If dtAddress.Rows.Count > 0 Then

                For I = 0 To gvVermData.DataRowCount - 1
                    If AllowEditColumns("ADR_NUMMER", I) Then

                        Dim intIDAdr As Integer = gvVermData.GetDataRow(I).Item("T_KAT_ADRESS_ID").ToString
                        Dim vdtrow As DataRow = (From r In dtAddress.AsEnumerable() Where r.Field(Of Integer)("ID_T_KAT_ADRESS") = intIDAdr).FirstOrDefault: If vdtrow Is Nothing Then Continue For

                        If vdtrow.Item("ID_ADR").ToString <> "" Then
                            gvVermData.SetRowCellValue(I, "ADR_ID", vdtrow.Item("ID_ADR"))
                            gvVermData.SetRowCellValue(I, "ADR_NUMMER", vdtrow.Item("NUMMER").ToString)
                            gvVermData.SetRowCellValue(I, "KURZBEZEICHNUNG", vdtrow.Item("KURZBEZEICHNUNG").ToString)
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub riceVertrag_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles riceVertrag.Validating
        ' Cancels leaving the cell when the contract validation in c_hab fails.
        e.Cancel = Not c_hab.RechData_GridVertrag_Validating("CIM", ID_ACL, 0, sender)

        'Incotermauswertung
        If GetAppSettings(Of Boolean)("INCOTERM_MATRIX") AndAlso e.Cancel = False AndAlso sender.parent.name = gcVermData.Name Then
            If CBool(gvVermData.GetFocusedRowCellValue("IST_WALDBESITZER")) Then
                ' "0" plus an empty value gives 0, which later skips the row loop.
                Dim rcValue As Integer = "0" & gvVermData.GetFocusedRowCellValue("VERTRAG_KOPF_ID").ToString()

                ' ---- vorbelegung: Adress-ID ALLES analog zur suchmaske
                Dim dtAdr As DataTable = C_Data.Table("SELECT A.ID_T_KAT_ADRESS," _
                                                    & "A.ID_VERTRAG_KOPF," _
                                                    & "VERTRAG_KOPF.NUMMER VKNR," _
                                                    & "ADR.ID AS ADR_ID," _
                                                    & "ADR.NUMMER AS ADR_NUMMER," _
                                                    & "ADR.KURZBEZEICHNUNG " _
                                                    & "FROM (" _
                                                    & "SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,MAX(VERTRAG_KOPF.ID) ID_VERTRAG_KOPF " _
                                                    & "FROM VERTRAG_KOPF_KV " _
                                                    & "INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF " _
                                                    & "AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " _
                                                    & "AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL " _
                                                    & ACL("VERTRAG_KOPF", ID_ACL) _
                                                    & " WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & rcValue _
                                                    & " GROUP BY VERTRAG_KOPF.ID_T_KAT_ADRESS HAVING COUNT(VERTRAG_KOPF.ID_T_KAT_ADRESS) = 1 " _
                                                    & "UNION ALL " _
                                                    & "SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,VERTRAG_KOPF.ID " _
                                                    & "FROM VERTRAG_KOPF " _
                                                    & "WHERE VERTRAG_KOPF.ID = 0" & rcValue _
                                                    & ") A " _
                                                    & "LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = A.ID_VERTRAG_KOPF " _
                                                    & "LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU")

                Dim gridView1 As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
                gridView1 = gvVermData
                ' Incoterm_Visible runs before the loop and before the rcValue test, so it is
                ' called even for 0.
                c_hab.Incoterm_Visible(rcValue, gcVermData.DataSource)

                If rcValue <> 0 Then

                    For i = 0 To gridView1.RowCount - 1

                        Dim dtrw As DataRow() = Nothing
                        ' Rows with IS_VISIBLE = 2 are always blanked, whatever dtAdr holds.
                        If gridView1.GetRowCellValue(i, "IS_VISIBLE") = 2 Then
                            dtrw = Nothing
                        Else
                            ' Both UNION branches can yield a row for the same category, and only
                            ' the first one returned is used.
                            dtrw = dtAdr.Select("ID_T_KAT_ADRESS = " & gridView1.GetRowCellValue(i, "T_KAT_ADRESS_ID"))
                        End If


                        ' A row with no matching category loses contract and address, so no value
                        ' from an earlier contract remains.
                        If dtrw Is Nothing OrElse dtrw.Length = 0 Then
                            gridView1.SetRowCellValue(i, "VERTRAG_KOPF_ID", DBNull.Value)
                            gridView1.SetRowCellValue(i, "VERTRAG_KOPF_NUMMER", DBNull.Value)
                            gridView1.SetRowCellValue(i, "ADR_ID", DBNull.Value)
                            gridView1.SetRowCellValue(i, "ADR_NUMMER", DBNull.Value)
                            gridView1.SetRowCellValue(i, "KURZBEZEICHNUNG", DBNull.Value)

                        Else
                            gridView1.SetRowCellValue(i, "VERTRAG_KOPF_ID", dtrw(0).Item("ID_VERTRAG_KOPF"))
                            gridView1.SetRowCellValue(i, "VERTRAG_KOPF_NUMMER", dtrw(0).Item("VKNR"))
                            gridView1.SetRowCellValue(i, "ADR_ID", dtrw(0).Item("ADR_ID"))
                            gridView1.SetRowCellValue(i, "ADR_NUMMER", dtrw(0).Item("ADR_NUMMER"))
                            gridView1.SetRowCellValue(i, "KURZBEZEICHNUNG", dtrw(0).Item("KURZBEZEICHNUNG"))
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub riceKunde_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles riceKunde.Validating
        ' Cancels leaving the cell when the customer validation in c_hab fails.
        e.Cancel = Not c_hab.RechData_GridKunde_Validating("CIM", ID_ACL, sender)
    End Sub

    Private Sub riceKunde_DoubleClick(sender As Object, e As EventArgs) Handles riceKunde.DoubleClick
        ' A double click reuses the key handler, so both gestures open the customer help.
        riceKunde_KeyUp(sender, New KeyEventArgs(Keys.ControlKey))
    End Sub
    Private Sub riceKunde_KeyUp(sender As Object, e As KeyEventArgs) Handles riceKunde.KeyUp
        c_hab.RechData_GridKundeHelp("CIM", ID_ACL, sender, e)


    End Sub

    ''' <summary>
    ''' Hides every row whose IS_VISIBLE is not 1 and marks the decision as handled. Rows with 1
    ''' fall through to normal filtering. e.ListSourceRow indexes the bound DataView directly.
    ''' </summary>
    Private Sub gvVermData_CustomRowFilter(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs) Handles gvVermData.CustomRowFilter
        If Convert.ToInt32(TryCast(TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).DataSource, DataView)(e.ListSourceRow).Item("IS_VISIBLE")) <> 1 Then
            e.Visible = False
            e.Handled = True
        End If
    End Sub

#End Region



End Class
