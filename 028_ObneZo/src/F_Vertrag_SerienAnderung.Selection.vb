' Rebuilds a contract row's stored selection string during a series change, and links each filter
' checkbox to its value field. GetNewSelection reads SELEKTION_NG from VERTRAG_MENGEN or
' VERTRAG_PREIS, depending on bolIstMenge. It splits the value into ";"-separated entries keyed by
' prefix, then merges them with the current filter controls. When a checkbox is unchecked, its
' handler locks and clears the paired field, so GetNewSelection carries the old entry over instead
' of a new value. The VAT lookup and the storage-location picker both limit their queries to the
' contracts behind SelectedIDs.
Imports DorlaVex
Imports LanviVo
Imports MidetorLocCore

Partial Public Class F_Vertrag_SerienAnderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Function GetNewSelection(ID As Integer) As String
        ' Rows(0) requires a row with this ID to exist, otherwise this throws. An empty
        ' SELEKTION_NG splits into one empty entry that matches no prefix.
        Dim strOldSelect() As String = C_Data.Table("SELECT SELEKTION_NG FROM " & If(bolIstMenge, "VERTRAG_MENGEN", "VERTRAG_PREIS") & " WHERE ID = " & ID).Rows(0)("SELEKTION_NG").ToString.Split(";")
        Dim strSelHz As String = "", strSelHs As String = "", strSelGklt As String = "", strSelStkl As String = "", strSelLV As String = "", strSelLB As String = "", strSelAO As String = "", strSelLiDa As String = "", strSelLosDa As String = "", strSelPoDa As String = "", strNewSel As String = ""
        For i As Integer = 0 To UBound(strOldSelect)
            ' Prefixes are matched on their first five characters; three-digit prefixes need six
            ' and are handled in the second Select. A later entry with the same prefix overwrites
            ' an earlier one, and entries with unknown prefixes are dropped from the result.
            Select Case Strings.Left(strOldSelect(i), 5)
                Case "57|8|"
                    strSelHz = strOldSelect(i)
                Case "59|8|"
                    strSelHs = strOldSelect(i)
                Case "60|8|"
                    strSelGklt = strOldSelect(i)
                Case "62|8|"
                    strSelStkl = strOldSelect(i)
                Case "64|4|"
                    strSelLV = strOldSelect(i)
                Case "64|5|"
                    strSelLB = strOldSelect(i)
                Case "12|5|"
                    strSelLiDa = strOldSelect(i)
            End Select
            Select Case Strings.Left(strOldSelect(i), 6)
                Case "210|5|"
                    strSelLosDa = strOldSelect(i)
                Case "211|5|"
                    strSelPoDa = strOldSelect(i)
                Case "388|8|"
                    strSelAO = strOldSelect(i)
            End Select
        Next

        ' Each line works the same way: a checked box emits a fresh entry built from the field,
        ' and an unchecked box re-emits the old entry. For example, if the old entry is "57|8|X"
        ' and the box is unchecked, "57|8|X" is kept. If the box is checked and the value is "Y",
        ' the line emits "57|8|" & StrIns("Y"). A checked box with an empty field drops the entry.
        ' Output order is fixed by these lines, not by the old string.
        If uctHolzart.Value <> "" OrElse (strSelHz <> "" And uccHolzart.ValueChecked = False) Then strNewSel = strNewSel & If(strNewSel = "", "", ";") & If(uccHolzart.ValueChecked, "57|8|" & StrIns(uctHolzart.Value), strSelHz)
        If uctHolzsorte.Value <> "" OrElse (strSelHs <> "" And uccHolzsorte.ValueChecked = False) Then strNewSel = strNewSel & If(strNewSel = "", "", ";") & If(uccHolzsorte.ValueChecked, "59|8|" & StrIns(uctHolzsorte.Value), strSelHs)
        If uctGkl.Value <> "" OrElse (strSelGklt <> "" And uccGkl.ValueChecked = False) Then strNewSel = strNewSel & If(strNewSel = "", "", ";") & If(uccGkl.ValueChecked, "60|8|" & StrIns(uctGkl.Value), strSelGklt)
        If uctStkl.Value <> "" OrElse (strSelStkl <> "" And uccStkl.ValueChecked = False) Then strNewSel = strNewSel & If(strNewSel = "", "", ";") & If(uccStkl.ValueChecked, "62|8|" & StrIns(uctStkl.Value), strSelStkl)
        ' Both length bounds share uccLaenge. Commas become dots first, so "2,5" is passed on as
        ' "2.5".
        If ucnLaengeVon.Value <> "" OrElse (strSelLV <> "" And uccLaenge.ValueChecked = False) Then strNewSel = strNewSel & If(strNewSel = "", "", ";") & If(uccLaenge.ValueChecked, "64|4|" & StrIns(ucnLaengeVon.Value.Replace(",", ".")), strSelLV)
        If ucnLaengeBis.Value <> "" OrElse (strSelLB <> "" And uccLaenge.ValueChecked = False) Then strNewSel = strNewSel & If(strNewSel = "", "", ";") & If(uccLaenge.ValueChecked, "64|5|" & StrIns(ucnLaengeBis.Value.Replace(",", ".")), strSelLB)

        If uctAbfOrtName.Value <> "" OrElse (strSelAO <> "" And uccAbfOrtName.ValueChecked = False) Then strNewSel = strNewSel & If(strNewSel = "", "", ";") & If(uccAbfOrtName.ValueChecked, "388|8|" & StrIns(uctAbfOrtName.Value), strSelAO)

        ' Date values are appended as they are, without StrIns.
        If ucdListendatumBis.Value <> "" OrElse (strSelLiDa <> "" And uccListendatumBis.ValueChecked = False) Then strNewSel = strNewSel & If(strNewSel = "", "", ";") & If(uccListendatumBis.ValueChecked, "12|5|" & ucdListendatumBis.Value, strSelLiDa)
        If ucdLosdatumBis.Value <> "" OrElse (strSelLosDa <> "" And uccLosdatumBis.ValueChecked = False) Then strNewSel = strNewSel & If(strNewSel = "", "", ";") & If(uccLosdatumBis.ValueChecked, "210|5|" & ucdLosdatumBis.Value, strSelLosDa)
        If ucdPolterdatumBis.Value <> "" OrElse (strSelPoDa <> "" And uccPolterdatumBis.ValueChecked = False) Then strNewSel = strNewSel & If(strNewSel = "", "", ";") & If(uccPolterdatumBis.ValueChecked, "211|5|" & ucdPolterdatumBis.Value, strSelPoDa)
        Return strNewSel
    End Function

    ''' <summary>
    ''' Unchecking locks and empties the date field, so GetNewSelection's first test fails and the
    ''' previously stored entry is retained.
    ''' </summary>
    Private Sub uccListendatumBis_ValueChanged() Handles uccListendatumBis.ValueChanged
        ucdListendatumBis.ValueLock = Not uccListendatumBis.ValueChecked
        If Not uccListendatumBis.ValueChecked Then ucdListendatumBis.Value = ""

    End Sub

    Private Sub uccPolterdatumBis_ValueChanged() Handles uccPolterdatumBis.ValueChanged
        ucdPolterdatumBis.ValueLock = Not uccPolterdatumBis.ValueChecked
        If Not uccPolterdatumBis.ValueChecked Then ucdPolterdatumBis.Value = ""

    End Sub

    Private Sub uccLosdatumBis_ValueChanged() Handles uccLosdatumBis.ValueChanged
        ucdLosdatumBis.ValueLock = Not uccLosdatumBis.ValueChecked
        If Not uccLosdatumBis.ValueChecked Then ucdLosdatumBis.Value = ""

    End Sub

    ''' <summary>
    ''' Same lock-and-clear pattern for the VAT field, which GetNewSelection does not read.
    ''' </summary>
    Private Sub uccMwstuccMwst_ValueChanged() Handles uccMwst.ValueChanged
        uchMwst.ValueLock = Not uccMwst.ValueChecked
        If Not uccMwst.ValueChecked Then uchMwst.Value = ""
    End Sub

    ''' <summary>
    ''' Offers VAT rates that either have no nation, or match both the address category's
    ''' outgoing-invoice flag and the contract's nation. The contract's nation is ID_T_NATIONEN_ES,
    ''' falling back to the customer address nation. Excluded rates are filtered out. This query
    ''' always reads VERTRAG_PREIS, regardless of bolIstMenge.
    ''' </summary>
    Private Sub uchMwst_ValueDataSource() Handles uchMwst.ValueDataSource
        Dim SQL As String = "SELECT T_MWST.ID,T_MWST.KURZ,T_MWST.LANG FROM VERTRAG_KOPF LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU " &
                            "INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS " & "INNER JOIN T_MWST " &
                            "On (T_MWST.ID_T_NATIONEN IS NULL OR (T_MWST.IST_AUSGANGSRECHNUNG = T_KAT_ADRESS.IST_AUSGANGSRECHNUNG And T_MWST.ID_T_NATIONEN = ISNULL(VERTRAG_KOPF.ID_T_NATIONEN_ES, ADR.ID_T_NATIONEN))) " &
                            "WHERE T_MWST.UNZULASSIG = 0 AND VERTRAG_KOPF.ID IN (SELECT ID_VERTRAG FROM VERTRAG_PREIS WHERE ID IN (" & SelectedIDs & ")) ORDER BY T_MWST.LDNR"
        C_Comm.uchSQL(uchMwst, SQL)
    End Sub


    Private Sub bciBeziechAktualisieren_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciBeziechAktualisieren.CheckedChanged

    End Sub

    Private Sub gcFilter_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles gcFilter.Paint

    End Sub

    Private Sub uctAbfOrtName_ValueChanged() Handles uctAbfOrtName.ValueChanged

    End Sub


    Private Sub uctAbfOrtName_ValuePressCtrl() Handles uctAbfOrtName.ValuePressCtrl
        ' Looks up the customer short name of the selected contracts to pre-fill the help search.
        ' Only the first row is used, wrapped in double quotes.
        Dim strSQL As String = "SELECT ADR.KURZBEZEICHNUNG FROM VERTRAG_KOPF INNER JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU WHERE VERTRAG_KOPF.ID IN (SELECT ID_VERTRAG FROM " & If(bolIstMenge, "VERTRAG_MENGEN", "VERTRAG_PREIS") & " WHERE ID IN (" & SelectedIDs & "))"
        Dim strSearch As String = ""
        Dim dt As DataTable = C_Data.Table(strSQL)
        If dt.Rows.Count > 0 Then strSearch = """" & dt.Rows(0)("KURZBEZEICHNUNG").ToString & """"
        dt = Nothing
        strSQL = "SELECT ADR_LAGERPLATZ.ID,ADR.NUMMER AS 'Adresse Nummer',ADR.KURZBEZEICHNUNG 'Adresse Name', ADR_LAGERPLATZ.LAGERNAME AS 'Lagername', ADR_LAGERPLATZ.PLZ AS 'PLZ', ADR_LAGERPLATZ.ORT AS 'Ort', ADR_LAGERPLATZ.TECH_EMAIL AS 'Techn. Email' " &
             " FROM ADR_LAGERPLATZ LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR WHERE ADR_LAGERPLATZ.UNZULASSIG = 0"
        Dim strSelect As String = ""
        Dim frm As New F_AbfrOrt_Help

        ' The help form receives this form's position and size. The field is updated only when Run
        ' returns True and strSelect is non-empty afterwards.
        If frm.Run(C_Loc.Language, uctAbfOrtName.ValueCaption, strSelect, C_Data.Table(strSQL), Left, Top, Height, Width, 0, 0, C_SharedData.Zoom, strSearch) AndAlso strSelect <> "" Then
            ' strSelect is inserted verbatim into the IN list.
            Dim strField As String = "LAGERNAME" : strSQL = "SELECT " & strField & " AS LAGER FROM ADR_LAGERPLATZ WHERE ID IN ( " & strSelect & ") "
            dt = C_Data.Table(strSQL)
            For i = 0 To dt.Rows.Count - 1
                ' Joins the storage names with ", ": row 0 replaces the old value, and later rows
                ' append. Rows "A" and "B" give "A, B".
                uctAbfOrtName.Value = If(i = 0, "", uctAbfOrtName.Value) & dt.Rows(i)("LAGER") & IIf(i = dt.Rows.Count - 1, "", ", ")
            Next
            dt = Nothing
            uctAbfOrtName.Focus()
            ' The field is focused and pending messages are processed before a simulated Enter is
            ' sent, so the keystroke reaches this field.
            Application.DoEvents()
            SendKeys.Send("{ENTER}")
        End If
    End Sub
End Class
