' Drives the cost side of a time-entry form. Choosing a worker, a machine book entry, a
' Warenkatalog item or a Lohnart fills the dependent pickers, the unit labels, the start/stop mode
' and the cost rate from the database. Value changes then flow through one chain: Menge =
' ErfassteMenge × hour factor, Kosten = Menge × KostenSatz, then the worker's day total. The
' handlers call one another directly, in a fixed order. Worker, machine and item lock each other
' through ValueLock. The file also colours the summary grid, jumps from it to the matching time
' record, runs a stored-procedure check before saving, and shows the geo position in
' degree-minute-second form.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports WfpNGgen

Partial Public Class F_Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Paints a DIF cell red when it is non-empty and non-zero, unless AAA holds 1. RowHandle &gt;=
    ''' 0 skips DevExpress group and new-item rows, which have negative handles.
    ''' </summary>
    Private Sub gvSumme_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvSummenKontrolle.CustomDrawCell
        If e.Column.FieldName = "DIF" Then
            If e.RowHandle >= 0 Then
                If sender.GetRowCellValue(e.RowHandle, "DIF").ToString <> "" Then
                    If sender.GetRowCellValue(e.RowHandle, "DIF") <> 0 Then
                        If IsDBNull(sender.GetRowCellValue(e.RowHandle, "AAA")) OrElse sender.GetRowCellValue(e.RowHandle, "AAA") <> 1 Then
                            CType(e.Cell, GridCellInfo).Appearance.BackColor = Color.Red
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub gcSumme_DoubleClick(sender As Object, e As EventArgs) Handles gcSummenKontrolle.DoubleClick
        Dim intsearchID As Integer
        Dim intID As Integer
        Dim intRowFound As Integer

        If gvSummenKontrolle.FocusedRowHandle >= 0 Then
            ' The "0" prefix turns an empty cell into "0", so the Integer conversion yields 0 and
            ' nothing happens; "57" becomes "057", which converts to 57.
            intsearchID = "0" & gvSummenKontrolle.GetRowCellValue(gvSummenKontrolle.FocusedRowHandle, "ID_ZEIT_ERFASSUNG").ToString
            If intsearchID <> 0 Then
                xtcMain.SelectedTabPage = xtpArbeitsZeit
                ' Searches the ID column by display text, starting at row intID (0). No match
                ' returns Int32.MinValue, which is the invalid row handle.
                intRowFound = gvArbeitsZeit.LocateByDisplayText(intID, gvArbeitsZeit.Columns("ID"), intsearchID)
                If intRowFound <> Int32.MinValue Then
                    gvArbeitsZeit.FocusedRowHandle = intRowFound
                    ' Called by hand so that the edit fields load the newly focused row.
                    gvStamm_FocusedRowChanged(Nothing, Nothing)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Kosten is empty when either input is empty; otherwise it is the product formatted to two
    ''' decimals, e.g. 2.5 × 40 gives "100.00".
    ''' </summary>
    Private Sub SumKosten()
        If ucnMenge.Value = "" Or ucnKostenSatz.Value = "" Then
            ucnKosten.Value = ""
        Else
            ucnKosten.Value = c_format.to_string(CDbl(ucnMenge.Value) * CDbl(ucnKostenSatz.Value), "0.00")
        End If
    End Sub

    Private Sub ucnKostenSatz_ValueChanged() Handles ucnKostenSatz.ValueChanged
        SumKosten()
    End Sub

    ''' <summary>
    ''' Clears the chart's selected ranges, then reloads the grid with argument 0.
    ''' </summary>
    Private Sub sbClear_Click(sender As Object, e As EventArgs)
        ccArbeitsZeit.SelectedRanges.Clear()
        RefreshGrid(0)
    End Sub

    Private Sub uchStundenFaktor_ValueChanged() Handles uchStundenFaktor.ValueChanged

        'Stunden   neu
        If ucnErfassteMenge.Value = "" Then
            ucnMenge.Value = ""
        Else
            ' Looks up the multiplier for the chosen hour factor in colStunden by its ValueID,
            ' e.g. 8 entered with factor 1.5 gives Menge 12.
            ucnMenge.Value = c_format.to_decimal(ucnErfassteMenge.Value) * colStunden(uchStundenFaktor.ValueID)
        End If

        ' Runs after Menge changes so that Kosten uses the new quantity.
        SumKosten()

    End Sub

    ''' <summary>
    ''' Central step of the chain: copies the Lohnart's Kostenart and hour factor, sets the unit
    ''' label, refills the Kostenfaktor, then the cost rate, Kosten and the day total. Machine and
    ''' item handlers call it after setting their own values.
    ''' </summary>
    Private Sub uchLohnarten_ValueChanged() Handles uchLohnarten.ValueChanged
        Dim dt As DataTable
        Dim strsql As String

        'Wenn Lohnart gewählt ist (muss Kostenart enthalten)
        If uchLohnarten.ValueID = "" Then
            uchStundenFaktor.Value = ""
        Else
            strsql = " SELECT T_KLR_LOHNARTEN.ID_T_KLR_KOSTENART,T_KLR_KOSTENART.NUMMER, " _
& "T_KLR_KOSTENART.LANG, T_KLR_LOHNARTEN.ID_T_KLR_STUNDENFAKTOR, " _
& "T_KLR_STUNDENFAKTOR.KURZ As T_KLR_STUNDENFAKTORKURZ, " _
& "T_KLR_STUNDENFAKTOR.LANG As T_KLR_STUNDENFAKTORLANG FROM T_KLR_LOHNARTEN  " _
& "LEFT JOIN T_KLR_KOSTENART ON T_KLR_KOSTENART.ID = T_KLR_LOHNARTEN.ID_T_KLR_KOSTENART  " _
& "LEFT JOIN T_KLR_STUNDENFAKTOR ON T_KLR_STUNDENFAKTOR.ID = T_KLR_LOHNARTEN.ID_T_KLR_STUNDENFAKTOR " _
& "WHERE T_KLR_LOHNARTEN.ID = " & uchLohnarten.ValueID

            ' Rows(0) is read without a row check, so the query is expected to return the chosen
            ' Lohnart.
            dt = C_Data.Table(strsql)

            ' The Kostenart picker is only overwritten when the Lohnart has one; the hour factor
            ' is always overwritten.
            If dt.Rows(0)("ID_T_KLR_KOSTENART").ToString <> "" Then
                uchKostenArt.ValueID = dt.Rows(0)("ID_T_KLR_KOSTENART").ToString
                uchKostenArt.Value = dt.Rows(0)("NUMMER").ToString
                uchKostenArt.ValueLong = dt.Rows(0)("LANG").ToString
            End If
            uchStundenFaktor.ValueID = dt.Rows(0)("ID_T_KLR_STUNDENFAKTOR").ToString
            uchStundenFaktor.Value = dt.Rows(0)("T_KLR_STUNDENFAKTORKURZ").ToString
            uchStundenFaktor.ValueLong = dt.Rows(0)("T_KLR_STUNDENFAKTORLANG").ToString

            dt = Nothing

        End If
        ' Recomputes Menge with the hour factor just loaded, or with the cleared factor.
        uchStundenFaktor_ValueChanged()

        'Wenn keine Maschine gewählt ist, obwohl es eine Maschinenlohnart ist, kann Mengeneinheit aus Maschinenlohnart übernommen werden.
        If uchMaschinenbuch.ValueID = "" Then
            ' Only reached without a machine, because a machine sets the unit itself. The "0"
            ' prefix makes an empty ID query ID 0, which yields no row and a blank label; "12"
            ' becomes "012", which SQL reads as 12.
            Dim dtME As DataTable = C_Data.Table(" SELECT T_ME.KURZ AS T_MEKURZ,ISNULL(T_KLR_LOHNARTEN.MASCHINEN,0) as MASCHINEN FROM T_KLR_LOHNARTEN LEFT JOIN T_ME ON T_ME.ID = T_KLR_LOHNARTEN.ID_T_ME WHERE T_KLR_LOHNARTEN.ID = 0" & uchLohnarten.ValueID)
            If dtME.Rows.Count = 0 Then
                lcME.Text = ""
            Else
                lcME.Text = dtME.Rows(0)("T_MEKURZ").ToString
            End If
            dtME = Nothing
            lcME2.Text = lcME.Text
        End If

        'FertigungsMittel löschen
        uchKostenFaktor.ValueID = ""
        uchKostenFaktor.Value = ""
        uchKostenFaktor.ValueLong = ""
        ' The Kostenfaktor is cleared first, so a Lohnart without one leaves it blank; only the
        ' first joined row is used.
        If uchLohnarten.ValueID <> "" Then
            'FertigungsMittel filllen
            dt = C_Data.Table("SELECT T_KLR_KOSTENFAKTOR.ID, " _
            & "T_KLR_KOSTENFAKTOR.NUMMER, T_KLR_KOSTENFAKTOR.LANG FROM T_KLR_KOSTENFAKTOR " _
            & "LEFT JOIN T_KLR_LOHNARTEN ON T_KLR_LOHNARTEN.ID_T_KLR_KOSTENFAKTOR = T_KLR_KOSTENFAKTOR.ID " _
            & "WHERE T_KLR_LOHNARTEN.ID=" & uchLohnarten.ValueID)
            'Wenn Fertigungsmittel nur für eine Lohnart hinterlegt war, dann ist nur eines vorhanden, sonst zeigt es keins
            If dt.Rows.Count > 0 Then
                uchKostenFaktor.ValueID = dt.Rows(0)("ID")
                uchKostenFaktor.Value = dt.Rows(0)("NUMMER")
                uchKostenFaktor.ValueLong = dt.Rows(0)("LANG")
            End If
            dt = Nothing
        End If

        'Lohnartenlöschen
        If uchLohnarten.ValueID = "" Then
            ucnKostenSatz.Value = ""
        Else
            ' With a machine, the rate stays at the machine book SATZ already placed by
            ' uchMaschinenbuch_ValueChanged. FillKostensatz would replace it.
            If uchMaschinenbuch.ValueID = "" Then
                'Mitarbeistungskosten Kostensatz
                FillKostensatz()
            End If
        End If
        ' Placed after the rate is settled, so Kosten reflects the final rate.
        ucnKostenSatz_ValueChanged() 'SumKosten


        SumTagessumme()

    End Sub

    ''' <summary>
    ''' A machine entry dictates the Lohnart, the rate, the unit and the start/stop mode. Its data
    ''' is only taken when exactly one row matches; otherwise the Lohnart text and the rate are
    ''' cleared and quantity entry is used.
    ''' </summary>
    Private Sub uchMaschinenbuch_ValueChanged() Handles uchMaschinenbuch.ValueChanged

        If uchMaschinenbuch.ValueID <> "" Then
            Dim dt As DataTable = C_Data.Table("SELECT T_KLR_LOHNARTEN.ID, T_KLR_LOHNARTEN.NUMMER,T_KLR_LOHNARTEN.LANG AS KURZ,  " _
            & "MASCHINENBUCH.SATZ, " _
            & "MASCHINENBUCH.START_STOP, " _
            & "T_ME.KURZ AS T_MEKURZ " _
            & "FROM MASCHINENBUCH " _
            & "LEFT JOIN T_KLR_LOHNARTEN ON T_KLR_LOHNARTEN.ID = MASCHINENBUCH.ID_T_KLR_LOHNARTEN  " _
            & "LEFT JOIN T_ME ON T_ME.ID = MASCHINENBUCH.ID_T_ME  " _
            & "WHERE MASCHINENBUCH.ID = " & uchMaschinenbuch.ValueID)

            If dt.Rows.Count = 1 Then
                uchLohnarten.ValueID = dt.Rows(0)("ID").ToString
                uchLohnarten.Value = dt.Rows(0)("NUMMER").ToString
                uchLohnarten.ValueLong = dt.Rows(0)("KURZ").ToString
                ucnKostenSatz.Value = dt.Rows(0)("SATZ").ToString
                lcME.Text = dt.Rows(0)("T_MEKURZ").ToString
                lcME2.Text = lcME.Text


                EnableStartStop(dt.Rows(0)("START_STOP"))
            Else
                uchLohnarten.Value = ""
                ucnKostenSatz.Value = ""
                EnableStartStop(False)
            End If

            dt = Nothing
        End If

        uchLohnarten.ValueCheck()
        ' Runs the Lohnart chain explicitly after the machine values are set. Because a machine is
        ' selected, that chain keeps SATZ instead of calling FillKostensatz.
        uchLohnarten_ValueChanged()

        'Arbeiter freigeben wenn kein Arbeiter ausgwählt
        uchArbeiter.ValueLock = bolLockArbeit OrElse uchMaschinenbuch.ValueID <> ""

        'Warenkataolog freigeben wenn kein Warenkatalog ausgwählt
        uchWarenkatalog.ValueLock = bolLockWK OrElse uchMaschinenbuch.ValueID <> ""

        'Lohnart gesperrt wenn war. und masch aus
        uchLohnarten.ValueLock = uchMaschinenbuch.ValueID <> "" Or uchWarenkatalog.ValueID <> ""

    End Sub

    ''' <summary>
    ''' A worker's KOMMEN_GEHEN flag selects time-range entry over quantity entry; no wage row means
    ''' quantity entry. Clearing the worker skips the lookup but still updates the locks and the day
    ''' total.
    ''' </summary>
    Private Sub uchArbeiter_ValueChanged() Handles uchArbeiter.ValueChanged
        If uchArbeiter.ValueID <> "" Then
            Dim dt As DataTable = C_Data.Table("SELECT ADR_ARB_LOHN.KOMMEN_GEHEN FROM ADR " _
& "JOIN ADR_ARB_LOHN ON ADR_ARB_LOHN.ID_ADR = ADR.ID " _
& "WHERE ADR.ID = 0" & uchArbeiter.ValueID)
            If dt.Rows.Count > 0 Then
                EnableStartStop(dt.Rows(0)("KOMMEN_GEHEN"))
            Else
                EnableStartStop(False)
            End If
            FillKostensatz()

        End If

        'Maschinenbuch freigeben wenn kein Bedinger ausgwählt
        uchMaschinenbuch.ValueLock = bolLockmasch OrElse uchArbeiter.ValueID <> ""

        'Warenkataolog freigeben wenn kein Bedinger ausgwählt
        uchWarenkatalog.ValueLock = bolLockWK OrElse uchArbeiter.ValueID <> ""

        SumTagessumme()
    End Sub

    ''' <summary>
    ''' Switches between two input modes: start/stop times, or a directly entered quantity. The
    ''' quantity is required only in the second mode.
    ''' </summary>
    Private Sub EnableStartStop(isStartStop As Boolean)
        teTimeStart.Enabled = isStartStop
        teTimeStop.Enabled = isStartStop
        sbSetTimeStart.Enabled = isStartStop
        sbSetTimeStop.Enabled = isStartStop
        ucnErfassteMenge.Enabled = Not isStartStop
        ucnErfassteMenge.ValueRequired = Not isStartStop
    End Sub

    ''' <summary>
    ''' Order matters: Menge is derived first, then Kosten and the day total use it.
    ''' </summary>
    Private Sub ucnErfassteMenge_ValueChanged() Handles ucnErfassteMenge.ValueChanged
        uchStundenFaktor_ValueChanged()
        SumKosten()
        SumTagessumme()
    End Sub

    ''' <summary>
    ''' Totals the worker's MENGE on the booking date over Lohnarten flagged SUMME_STD = 1 and
    ''' ARBEITSZEITKONTO = 1, and adds the current entry's Menge.
    ''' </summary>
    Private Sub SumTagessumme()
        Dim strWhere As String = ""
        Dim strFrom As String = ""
        Dim strsql As String
        Dim strResult As String
        Dim dt As DataTable

        'checken ob Sumptag true ist, dann Tagessumme berechnen
        If ucdBuchungsDatum.Value = "" OrElse uchArbeiter.ValueID = "" OrElse uchLohnarten.ValueID = "" OrElse C_Data.Table("SELECT ID FROM T_KLR_LOHNARTEN WHERE SUMME_STD = 1 And ARBEITSZEITKONTO = 1 AND ID = " & uchLohnarten.ValueID).Rows.Count = 0 Then
            ' Cleared unless date, worker and Lohnart are set and the Lohnart carries both flags.
            ' OrElse ensures the flag query only runs with a non-empty Lohnart ID.
            ucTagessumme.Value = ""
        Else
            ' Supplies the FROM and WHERE parts for the ZEITERFASSUNG selection, scoped by the
            ' current ACL.
            Call C_Selection.MainFromWhere("ZEITERFASSUNG", strFrom, strWhere, C_SharedData.ID_ACL)
            strsql = " SELECT SUM(ZEIT_ERFASSUNG.MENGE) As TAGESUMME FROM " & strFrom _
            & " INNER JOIN T_KLR_LOHNARTEN On T_KLR_LOHNARTEN.ID = ZEIT_ERFASSUNG.ID_T_KLR_LOHNARTEN AND T_KLR_LOHNARTEN.SUMME_STD = 1 And T_KLR_LOHNARTEN.ARBEITSZEITKONTO = 1" _
            & " WHERE " & strWhere _
            & " AND ZEIT_ERFASSUNG.DATUM_BUCHUNG = " & c_format.TransDate_toSQL(ucdBuchungsDatum.Value) _
            & " AND ZEIT_ERFASSUNG.ID_ADR_ARB = " & uchArbeiter.ValueID
            ' When editing an existing record, that stored row is excluded so its old quantity is
            ' not counted next to the value being edited.
            If ((CType(bbiNeu, BarItem)).Tag <> "NEW") Then
                strsql = strsql & " AND ZEIT_ERFASSUNG.ID <> " & gvArbeitsZeit.GetFocusedRowCellValue("ID")
            End If
            strResult = ""
            dt = C_Data.Table(strsql)
            If dt.Rows.Count <> 0 Then
                strResult = c_format.to_string(dt.Rows(0)(0), "0.00")
            End If
            dt = Nothing
            ' Adds the unsaved quantity, e.g. 6.50 already booked plus Menge 2 gives 8.50.
            If ucnMenge.Value <> "" Then
                If strResult = "" Then
                    strResult = ucnMenge.Value
                Else
                    strResult = c_format.to_string(CDec(strResult) + CDec(ucnMenge.Value), "0.00")
                End If
            End If

            ucTagessumme.Value = strResult

        End If
    End Sub

    Private Sub ucdBuchungsDatum_ValueChanged() Handles ucdBuchungsDatum.ValueChanged
        SumTagessumme()
    End Sub


    ''' <summary>
    ''' Two sources for the rate. A Lohnart flagged SLA = 1 takes the linked Warenkatalog item's
    ''' purchase unit price. Otherwise the worker's wage-group rate for the booking date is used.
    ''' </summary>
    Private Sub FillKostensatz()
        If uchLohnarten.ValueID <> "" AndAlso C_Data.Table("SELECT ID FROM T_KLR_LOHNARTEN  " _
& "WHERE T_KLR_LOHNARTEN.ID = " & uchLohnarten.ValueID & " AND SLA = 1").Rows.Count = 1 Then
            Dim dt As DataTable
            ' Net price, or gross divided by (VAT + 100) / 100, rounded to two places: gross 119
            ' at 19 % gives 100.00. Aggregate subqueries joined ON 1=1 always add one row: the
            ' order's lowest price list, else the lowest price list overall.
            dt = C_Data.Table(" SELECT ROUND((CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_NETTO ELSE WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_BRUTTO/((T_MWST.PROZENT+100)/100) END),2) " _
                & "FROM T_KLR_LOHNARTEN " _
                & " LEFT JOIN (SELECT MIN(ID_T_KAT_PREISE) AS ID_T_KAT_PREISE From AUFTRAG_T_KAT_PREISE Where ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & ") A ON 1=1" _
                & " LEFT JOIN (SELECT MIN(ID) AS ID_T_KAT_PREISE FROM T_KAT_PREISE) B ON 1=1" _
                & " LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = T_KLR_LOHNARTEN.ID_WARENKATALOG" _
                & " LEFT JOIN T_MWST ON T_MWST.ID = WARENKATALOG.ID_T_MWST" _
                & " LEFT JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID" _
                & " WHERE T_KLR_LOHNARTEN.ID = " & uchLohnarten.ValueID _
                & " And WARENKATALOG_PREISE.ID_T_KAT_PREISE = ISNULL(A.ID_T_KAT_PREISE, B.ID_T_KAT_PREISE)")

            ' No price row for the selected price list clears the rate.
            If dt.Rows.Count = 0 Then
                ucnKostenSatz.Value = ""
            Else
                ucnKostenSatz.Value = c_format.to_string(dt.Rows(0)(0), "0.00")
            End If
            dt = Nothing
        Else
            If uchArbeiter.ValueID <> "" AndAlso ucdBuchungsDatum.Value <> "" Then
                ' The stored procedure receives worker ID and booking date; the first row's rate
                ' column is used.
                Dim strRes As String = DorlaVex.C_Data.Table("wfp_ADR_ARB_LOHN_SEL", New SqlParameter() {
                                                                  DorlaVex.C_Data.ParBindInt32("ID_ADR", uchArbeiter.ValueID),
                                                                  DorlaVex.C_Data.ParBindDate("BuchungsDatum", ucdBuchungsDatum.ValueDate)}).Rows(0)("ADR_ARB_LOHN_LOHNGRUPPE_KOSTENSATZ").ToString
                ' An empty result keeps whatever rate is already shown.
                If strRes <> "" Then
                    ucnKostenSatz.Value = strRes
                End If
            End If
        End If
    End Sub

    Private Sub uchWarenkatalog_ValueDataSource() Handles uchWarenkatalog.ValueDataSource
        ' Offers only permitted items that are listed for the current order; an empty order ID
        ' becomes 0 and matches no order.
        Dim strSQL As String = " SELECT WARENKATALOG.ID,WARENKATALOG.NUMMER,WARENKATALOG.LANG FROM WARENKATALOG WHERE ISNULL(WARENKATALOG.UNZULASSIG, 0) = 0 AND WARENKATALOG.ID IN (SELECT ID_WARENKATALOG_NUR_INFO FROM AUFTRAG_WAREN WHERE ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & ")"
        LanviVo.C_Comm.uchSQL(uchWarenkatalog, strSQL)
    End Sub

    ''' <summary>
    ''' An item switches to quantity entry, resets both times, sets the rate and unit from the item,
    ''' and blanks and locks the Lohnart.
    ''' </summary>
    Private Sub uchWarenkatalog_ValueChanged() Handles uchWarenkatalog.ValueChanged
        If uchWarenkatalog.ValueID <> "" Then
            EnableStartStop(False)
            teTimeStart.EditValue = defaultTimeValue
            teTimeStop.EditValue = defaultTimeValue


            Dim dt As DataTable
            Dim strAuftKopfPreise As String = ""

            'Kostner füllen auftrag Preise 
            If uchAuftrag_Kopf.ValueID <> "" Then
                dt = C_Data.Table("SELECT ID_T_KAT_PREISE FROM AUFTRAG_T_KAT_PREISE WHERE ID_AUFTRAG_KOPF = " & uchAuftrag_Kopf.ValueID)
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' Builds a comma list of the order's price lists, e.g. IDs 3 and 7 give "3,7"
                    ' for the IN filter below.
                    strAuftKopfPreise = strAuftKopfPreise & IIf(strAuftKopfPreise = "", "", ",") & dt.Rows(i)("ID_T_KAT_PREISE").ToString
                Next i
                dt = Nothing
            End If

            'Füllen NETTO-Waren U
            dt = C_Data.Table("SELECT WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_NETTO " _
                & " FROM WARENKATALOG_PREISE " _
                & " WHERE WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_NETTO IS NOT NULL AND ID_WARENKATALOG = " & uchWarenkatalog.ValueID _
                & IIf(strAuftKopfPreise = "", "", " AND ID_T_KAT_PREISE IN (" & strAuftKopfPreise & ")") _
                & " ORDER BY ID_T_KAT_PREISE")
            ' Takes the net price of the lowest price-list ID; without an order, all price lists
            ' qualify. No price keeps the previous rate.
            If dt.Rows.Count <> 0 Then
                ucnKostenSatz.Value = dt.Rows(0)("PREIS_EINH_EINKAUF_NETTO")
            End If
            dt = Nothing
            Dim dtWKAT As DataTable = C_Data.Table(" SELECT T_ME.KURZ AS T_MEKURZ FROM WARENKATALOG LEFT JOIN T_ME ON T_ME.ID = WARENKATALOG.ID_T_ME  WHERE WARENKATALOG.ID = " & uchWarenkatalog.ValueID)
            If dtWKAT.Rows.Count > 0 Then
                lcME.Text = dtWKAT.Rows(0)("T_MEKURZ").ToString
                lcME2.Text = lcME.Text
            End If
            dtWKAT = Nothing
        End If

        'Arbeiter freigeben wenn kein Warenkatalog ausgwählt
        uchArbeiter.ValueLock = bolLockArbeit OrElse uchWarenkatalog.ValueID <> ""

        'Maschinenbuch freigeben wenn kein Warenkatalog ausgwählt
        uchMaschinenbuch.ValueLock = bolLockmasch OrElse uchWarenkatalog.ValueID <> ""

        'Lohnart muss gelöscht sein, wenn WC eingetragen ist.
        If uchWarenkatalog.ValueID <> "" Then
            ' Only the visible Lohnart text is blanked here.
            uchLohnarten.Value = ""
        End If
        ' Lohnart stays editable only while neither a machine nor an item is chosen.
        uchLohnarten.ValueLock = uchMaschinenbuch.ValueID <> "" Or uchWarenkatalog.ValueID <> ""

    End Sub

    ''' <summary>
    ''' Asks a stored procedure whether the record may be saved; empty pickers are passed as
    ''' Nothing. Returns 1 to proceed, 0 after an info message or an unknown code, and -1 after an
    ''' error or a declined confirmation.
    ''' </summary>
    Private Function CustPrufungBeforeSave(pIdItem As Integer) As Integer
        Dim dt As DataTable
        Dim intRT As Integer = 1
        Dim strRT As String
        Dim strMessage As String

        dt = DorlaVex.C_Data.Table("cust_wfp_ZEIT_ERFASSUNG_SPEICHERN_PRUF",
                                     New SqlParameter() {DorlaVex.C_Data.ParBindInt32("pID", pIdItem),
        DorlaVex.C_Data.ParBindInt32("pID_ADR_ARB", If(uchArbeiter.ValueID = "", Nothing, uchArbeiter.ValueID)),
        DorlaVex.C_Data.ParBindInt32("pID_MASCHINENBUCH", If(uchMaschinenbuch.ValueID = "", Nothing, uchMaschinenbuch.ValueID)),
        DorlaVex.C_Data.ParBindInt32("pID_WARENKATALOG ", If(uchWarenkatalog.ValueID = "", Nothing, uchWarenkatalog.ValueID)),
        DorlaVex.C_Data.ParBindInt32("pID_AUFTRAG_KOPF", If(uchAuftrag_Kopf.ValueID = "", Nothing, uchAuftrag_Kopf.ValueID)),
        DorlaVex.C_Data.ParBindDate("pDATUM_BUCHUNG", If(ucdBuchungsDatum.Value = "", Nothing, ucdBuchungsDatum.ValueDate)),
        DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
        DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)})
        ' Without a row or with fewer than two columns, the default 1 is returned with no message.
        If dt.Rows.Count <> 0 AndAlso dt.Columns.Count >= 2 Then
            strMessage = dt.Rows(0)(0).ToString
            ' Column 0 holds the code and column 1 the text; a blank text is replaced by a
            ' fallback naming the procedure.
            strRT = If(Trim(dt.Rows(0)(1).ToString) = "", "leer sp ( cust_wfp_ZEIT_ERFASSUNG_SPEICHERN_PRUF  )", dt.Rows(0)(1).ToString)
            Select Case strMessage
                Case "INFO"
                    LanviVo.C_MssgBox.ucMssgBox(strRT, LanviVo.ucMssgBoxTyp.Information, "", "")
                    intRT = 0
                Case "FEHLER"
                    LanviVo.C_MssgBox.ucMssgBox(strRT, LanviVo.ucMssgBoxTyp.SmallError, "", "")
                    intRT = -1
                Case "SICHER"
                    ' Only the SICHER case lets the user choose; Yes returns 1.
                    If LanviVo.C_MssgBox.ucMssgBox(strRT, LanviVo.ucMssgBoxTyp.CanSave, "", "") = MsgBoxResult.Yes Then
                        intRT = 1
                    Else
                        intRT = -1
                    End If
                Case Else
                    intRT = 0
            End Select
        End If

        Return intRT
    End Function

    ''' <summary>
    ''' Lists the OBRINO_KOPF entries linked to the current order, sorted by NAME. NAME is returned
    ''' under the column name NUMMER, next to ID and BEMERKUNG.
    ''' </summary>
    Private Sub uchObrinoMassnahme_ValueDataSource() Handles uchObrinoMassnahme.ValueDataSource
        Dim strSql As String
        strSql = "SELECT OBRINO_KOPF.ID, OBRINO_KOPF.NAME NUMMER, " _
            & "OBRINO_KOPF.BEMERKUNG FROM OBRINO_KOPF " _
            & "LEFT JOIN  T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN " _
            & "INNER JOIN AUFTRAG_OBRINO_MASSNAHME ON AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF AND AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID " _
            & "WHERE AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID _
            & " ORDER BY OBRINO_KOPF.NAME"
        LanviVo.C_Comm.uchSQL(uchObrinoMassnahme, strSql)
    End Sub

    ''' <summary>
    ''' Both coordinate fields share one handler, so the display refreshes when either part changes.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLat.ValueChanged, uctGeoPositionLong.ValueChanged
        OnGeoPositionChanged()
    End Sub

    Private Sub OnGeoPositionChanged()
        ' Builds a coordinate from the two current values and shows its Latitude_DMS and
        ' Longitude_DMS forms.
        Dim coordinate As New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        uctGeoLat.Value = coordinate.Latitude_DMS
        uctGeoLong.Value = coordinate.Longitude_DMS
    End Sub

End Class
