' Copies the selected price rows of the contract, and turns comma-separated filter entries into
' checked codes from the lookup tables T_HOLZART, T_HOLZSORTE, T_GKL and T_STKL. Each ValueChanged
' handler splits its field on commas and blanks repeated entries, ignoring case and surrounding
' spaces. It then looks up each remaining code among the admissible ones and writes back the
' stored KURZ values joined by ", ", so unknown codes drop out. Each ValuePressCtrl handler turns
' the current codes into IDs to preselect a multi-select GridHelp list, writes the chosen codes
' back and sends Enter to the field. GridHelpMultiselect is switched on just before each GridHelp
' call and off again after it.
Imports LanviVo
Imports DorlaVex

Partial Public Class ucVertragPreis_edit
    Inherits ucBaseVertragPreis_Edit

    ' komplett kopieren von ID
    Private Sub bbiKopieren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKopieren.ItemClick
        Dim IDs() As Integer
        Dim VertragsIds As String
        ' An empty grid has nothing to copy, so the Case < 1 branch does nothing.
        Select Case gvPreis.RowCount
            Case < 1

            Case Else
            ' A focused row without an ID ends the copy before anything is written.
            If gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID").ToString = "" Then Exit Sub

            ' The focused row is added to the selection, so a copy always includes it, even when
            ' no other row was selected.
            If gvPreis.IsRowSelected(gvPreis.FocusedRowHandle) = False Then
                gvPreis.SelectRow(gvPreis.FocusedRowHandle)
            End If

            ' IDs holds grid row handles here, not record IDs; after the copy its entries are
            ' overwritten with the handles of the new rows.
            IDs = gvPreis.GetSelectedRows()
            VertragsIds = ""
            ' The record IDs are joined as "12,15,20" with no spaces, ready for the SQL IN list.
            For Each intRow As Integer In IDs
                VertragsIds = VertragsIds & If(VertragsIds = "", "", ",") & gvPreis.GetRowCellValue(intRow, "ID")
            Next intRow
            If VertragsIds = "" Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If

                Dim NeuId As Integer
                Dim NeueVertragsIds As String
                Dim row As Integer
                Dim RowHandle As Integer
                ' The source rows are read in ORDNUNG order, so the copies are appended in that
                ' same order.
                Dim SQL As String = "SELECT * FROM VERTRAG_PREIS WHERE ID IN (" & VertragsIds & ") ORDER BY ORDNUNG"
                NeueVertragsIds = ""
                Dim dt As DataTable = C_Data.Table(SQL)
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Each copy starts as a new row made by this procedure for the contract, and the
                ' first cell of its result is the new ID; the UPDATE below then fills that row
                ' from the source row.
                SQL = "wfp_VERTRAG_PREIS_INS"
                Dim parameters() As Microsoft.Data.SqlClient.SqlParameter = {C_Data.ParBindInt32("pIdVertragKopf", IdVertragKopf)}
                Dim dtId As DataTable = C_Data.Table(SQL, parameters)
                NeuId = CInt(dtId.Rows(0)(0))
                ' ORDNUNG is set to one above the highest in the contract, so each copy goes to
                ' the end. Empty values become NULL, and single quotes in text are doubled.
                ' Decimal commas are turned into points, so a stored 12,5 is written to SQL as
                ' 12.5. IST_ZU_ABSCHLAG and NICHT_DRUCKEN are taken by subqueries on the source
                ' ID.
                C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET " &
                                  " ORDNUNG = (SELECT MAX(ORDNUNG)+1 FROM VERTRAG_PREIS WHERE ID_VERTRAG = " & IdVertragKopf & "), BEZEICHNUNG = " & If(dt.Rows(i)("BEZEICHNUNG").ToString = "", "NULL", " '" & Replace(dt.Rows(i)("BEZEICHNUNG").ToString, "'", "''") & "' ") &
                                  ", SELEKTION_NG  = " & If(dt.Rows(i)("SELEKTION_NG").ToString = "", "NULL", " '" & Replace(dt.Rows(i)("SELEKTION_NG").ToString, "'", "''") & "' ") &
                                  ", ID_T_ME = " & If(dt.Rows(i)("ID_T_ME").ToString = "", "NULL", CStr(dt.Rows(i)("ID_T_ME"))) &
                                  ", ID_T_MWST = " & If(dt.Rows(i)("ID_T_MWST").ToString = "", "NULL", CStr(dt.Rows(i)("ID_T_MWST"))) &
                                  ",IST_ZU_ABSCHLAG = (SELECT Q.IST_ZU_ABSCHLAG FROM VERTRAG_PREIS Q WHERE Q.ID = " & CStr(dt.Rows(i)("ID")) & ")" &
                                    ",NICHT_DRUCKEN = (SELECT Q.NICHT_DRUCKEN FROM VERTRAG_PREIS Q WHERE Q.ID = " & CStr(dt.Rows(i)("ID")) & ")" &
                                  ", PREIS = " & If(dt.Rows(i)("PREIS").ToString = "", "NULL", Replace(dt.Rows(i)("PREIS").ToString, ",", ".")) &
                                  ", ZOPF_MIN = " & IIf(dt.Rows(i)("ZOPF_MIN").ToString = "", "NULL", Replace(dt.Rows(i)("ZOPF_MIN").ToString, ",", ".")) &
                                  ", ZOPF_MAX = " & IIf(dt.Rows(i)("ZOPF_MAX").ToString = "", "NULL", Replace(dt.Rows(i)("ZOPF_MAX").ToString, ",", ".")) &
                                  ", STOCK_MAX = " & IIf(dt.Rows(i)("STOCK_MAX").ToString = "", "NULL", Replace(dt.Rows(i)("STOCK_MAX").ToString, ",", ".")) &
                                  ", UBERMASS = " & IIf(dt.Rows(i)("UBERMASS").ToString = "", "NULL", Replace(dt.Rows(i)("UBERMASS").ToString, ",", ".")) &
                                  ", FREITEXT1 = " & IIf(dt.Rows(i)("FREITEXT1").ToString = "", "NULL", "N'" & Replace(dt.Rows(i)("FREITEXT1").ToString, "'", "''") & "'") &
                " WHERE ID = " & NeuId)
                ' This is called only after the UPDATE, so it sees the copied values of the new
                ' row.
                C_VERTRAG.CustomUpdAfterVertragPreisSave(NeuId)
                ' When the grid has a PREISSUM column, every per-service price of the source row
                ' is copied to the new row under the same ID_VERTRAG_ABRECH.
                If gvPreis.Columns.Item("PREISSUM") IsNot Nothing Then C_Data.ExecuteSQL("INSERT INTO VERTRAG_ABRECH_PREIS (ID_VERTRAG_ABRECH,ID_VERTRAG_PREIS,PREIS) SELECT ID_VERTRAG_ABRECH," & CStr(NeuId) & ",PREIS FROM VERTRAG_ABRECH_PREIS WHERE ID_VERTRAG_PREIS = " & dt.Rows(i)("ID"))
                SumPreis(NeuId)
                ' The new IDs are collected in the order the copies were made.
                NeueVertragsIds = NeueVertragsIds & If(NeueVertragsIds = "", "", ",") & CStr(NeuId)
            Next i
            dt = Nothing

            ' Vertrag_Kopf ? Änderungsdaten 
            VERTRAG_KOPF_ANDERUNG()
            ' Grid-Refresh
            RefreshGrid(NeuId)

            ' Gleiche Zeileneinträge wie vor der Kpie ermitteln
            For row = NeueVertragsIds.Split(",").GetLowerBound(0) To NeueVertragsIds.Split(",").GetUpperBound(0)
                ' Each search starts at the handle found for the previous new ID, beginning at 0,
                ' which assumes the copies appear in the grid in the order they were made. Each
                ' found handle replaces the matching entry of IDs.
                RowHandle = gvPreis.LocateByDisplayText(RowHandle, gvPreis.Columns.Item("ID"), CInt(NeueVertragsIds.Split(",")(row)))
                IDs(row) = RowHandle
            Next
            ' Eigenschaft aller schen Zeileneinträge auf ausgewählt
            gvPreis.UnselectRow(0)
            ' After this, the new copies are selected instead of their source rows.
            For Each intRow As Integer In IDs
                gvPreis.SelectRow(intRow)
            Next intRow

            ' The control is marked changed only after a copy has run.
            bolChange = True
        End Select
    End Sub
    Private Sub uctHa_ValueChanged() Handles uctHolzart.ValueChanged
        If uctHolzart.Value = "" Then Exit Sub

        Dim TEMP As String = ""
        Dim STR() As String = Split(uctHolzart.Value, ",")
        ' A later duplicate is blanked so the lookup below skips it. For "ab, AB ,cd" the second
        ' entry is blanked and only two lookups run. The inner loop stops as soon as either entry
        ' it compares is blank.
        For i As Integer = 0 To UBound(STR) - 1
            For j As Integer = i + 1 To UBound(STR)
                If STR(i) = "" OrElse STR(j) = "" Then Exit For
                If UCase(STR(i).Replace("'", "''").Trim) = UCase(STR(j).Replace("'", "''").Trim) Then
                    STR(j) = ""
                End If
            Next
        Next

        For n As Integer = 0 To UBound(STR)
            If STR(n) = "" Then Continue For

            ' Only admissible codes match, and the stored KURZ replaces the typed spelling, so the
            ' field takes the table's casing.
            Dim dt As DataTable = C_Data.Table("SELECT KURZ FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 AND UPPER(KURZ) =  '" & UCase(STR(n).Replace("'", "''").Trim) & "'")
            If dt.Rows.Count > 0 Then
                TEMP = TEMP & IIf(TEMP = "", "", ", ") & dt.Rows(0)("KURZ")
            End If
            dt = Nothing
        Next

        ' Codes that were not found are dropped, so a field holding only unknown codes ends up
        ' empty.
        uctHolzart.Value = TEMP
    End Sub

    Private Sub uctHa_ValuePressCtrl() Handles uctHolzart.ValuePressCtrl
        Dim SQL As String = "SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG  FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 ORDER BY T_HOLZART.LDNR"
        Dim IDs As String = ""

        ' The current codes are turned into IDs so the list opens with them preselected; codes
        ' that are not found are simply left out.
        If Not uctHolzart.Value = "" Then
            Dim STR() As String = Split(uctHolzart.Value, ",")
            For i As Integer = 0 To UBound(STR)
                Dim dt As DataTable = C_Data.Table("SELECT ID FROM T_HOLZART WHERE UPPER(KURZ) = '" & UCase(STR(i).Replace("'", "''").Trim) & "'")
                If dt.Rows.Count > 0 Then
                    IDs = IDs & IIf(IDs = "", "", ",") & dt.Rows(0)("ID")
                End If
                dt = Nothing
            Next
        End If

        C_POSITION.GridHelpMultiselect = True
        ' When this returns True, IDs is used as the comma-separated list of the chosen IDs, and
        ' the field is rebuilt from them in KURZ order.
        If C_POSITION.GridHelp(Me.ParentForm, uctHolzart.ValueCaption, IDs, SQL) Then
            SQL = "SELECT KURZ FROM T_HOLZART WHERE ID IN ( " & IDs & ") ORDER BY KURZ"
            uctHolzart.Value = ""
            Dim dt As DataTable = C_Data.Table(SQL)
            For i As Integer = 0 To dt.Rows.Count - 1
                uctHolzart.Value &= dt.Rows(i)("KURZ") & IIf(i = dt.Rows.Count - 1, "", ", ")
            Next
            dt = Nothing
            ' The field gets focus and pending messages are processed before Enter is sent, so the
            ' key goes to this field.
            uctHolzart.Focus()
            Application.DoEvents()
            SendKeys.Send("{ENTER}")
        End If
        ' Multiselect is switched off whether or not a choice was made.
        C_POSITION.GridHelpMultiselect = False
    End Sub

    ''' <summary>
    ''' Same normalization as for T_HOLZART, here against T_HOLZSORTE.
    ''' </summary>
    Private Sub uctHs_ValueChanged() Handles uctHolzsorte.ValueChanged
        If uctHolzsorte.Value = "" Then Exit Sub

        Dim TEMP As String = ""
        Dim STR() As String = Split(uctHolzsorte.Value, ",", -1)
        For i As Integer = 0 To UBound(STR) - 1
            For j As Integer = i + 1 To UBound(STR)
                If STR(i) = "" OrElse STR(j) = "" Then Exit For
                If UCase(STR(i).Replace("'", "''").Trim) = UCase(STR(j).Replace("'", "''").Trim) Then
                    STR(j) = ""
                End If
            Next
        Next


        For n As Integer = 0 To UBound(STR)
            If STR(n) = "" Then Continue For

            Dim dt As DataTable = C_Data.Table("SELECT KURZ FROM T_HOLZSORTE WHERE UPPER(KURZ) =  '" & UCase(STR(n).Replace("'", "''").Trim) & "' AND ISNULL(UNZULASSIG,0)=0")
            If dt.Rows.Count > 0 Then
                TEMP = TEMP & IIf(TEMP = "", "", ", ") & dt.Rows(0)("KURZ")
            End If
            dt = Nothing
        Next

        uctHolzsorte.Value = TEMP
    End Sub

    Private Sub uctHs_ValuePressCtrl() Handles uctHolzsorte.ValuePressCtrl
        Dim SQL As String = "SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG  FROM T_HOLZSORTE WHERE ISNULL(T_HOLZSORTE.UNZULASSIG,0)=0 ORDER BY T_HOLZSORTE.LDNR"
        Dim IDs As String = ""

        If Not uctHolzsorte.Value = "" Then
            Dim STR() As String = Split(uctHolzsorte.Value, ",")
            For i As Integer = 0 To UBound(STR)
                Dim dt As DataTable = C_Data.Table("SELECT ID FROM T_HOLZSORTE WHERE UPPER(KURZ) = '" & UCase(STR(i).Replace("'", "''").Trim) & "'")
                If dt.Rows.Count > 0 Then
                    IDs = IDs & IIf(IDs = "", "", ",") & dt.Rows(0)("ID")
                End If
                dt = Nothing
            Next
        End If

        C_POSITION.GridHelpMultiselect = True
        If C_POSITION.GridHelp(Me.ParentForm, uctHolzsorte.ValueCaption, IDs, SQL) Then
            ' Unlike the T_HOLZART list, the chosen codes come back in LDNR order.
            SQL = "SELECT KURZ FROM T_HOLZSORTE WHERE ID IN ( " & IDs & ") ORDER BY LDNR"

            uctHolzsorte.Value = ""
            Dim dt As DataTable = C_Data.Table(SQL)
            For i As Integer = 0 To dt.Rows.Count - 1
                uctHolzsorte.Value &= dt.Rows(i)("KURZ") & IIf(i = dt.Rows.Count - 1, "", ", ")
            Next
            dt = Nothing
            uctHolzsorte.Focus()
            Application.DoEvents()
            SendKeys.Send("{ENTER}")
        End If
        C_POSITION.GridHelpMultiselect = False
    End Sub

    ''' <summary>
    ''' Same normalization, checked against T_GKL.
    ''' </summary>
    Private Sub uctGKL_ValueChanged() Handles uctGkl.ValueChanged
        If uctGkl.Value = "" Then Exit Sub
        Dim TEMP As String = ""
        Dim STR() As String = Split(uctGkl.Value, ",")
        For i As Integer = 0 To UBound(STR) - 1
            For j As Integer = i + 1 To UBound(STR)
                If STR(i) = "" OrElse STR(j) = "" Then Exit For
                If UCase(STR(i).Replace("'", "''").Trim) = UCase(STR(j).Replace("'", "''").Trim) Then
                    STR(j) = ""
                End If
            Next
        Next
        For n As Integer = 0 To UBound(STR)
            If STR(n) = "" Then Continue For
            Dim dt As DataTable = C_Data.Table("SELECT KURZ FROM T_GKL WHERE UPPER(KURZ) =  '" & UCase(STR(n).Replace("'", "''").Trim) & "' AND ISNULL(UNZULASSIG,0)=0")
            If dt.Rows.Count > 0 Then
                TEMP = TEMP & IIf(TEMP = "", "", ", ") & dt.Rows(0)("KURZ")
            End If
            dt = Nothing
        Next
        uctGkl.Value = TEMP
    End Sub

    Private Sub uctGKL_ValuePressCtrl() Handles uctGkl.ValuePressCtrl
        Dim SQL As String = "SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG  FROM T_GKL WHERE ISNULL(T_GKL.UNZULASSIG,0)=0 ORDER BY T_GKL.LDNR"
        Dim IDs As String = ""

        If Not uctGkl.Value = "" Then
            Dim STR() As String = Split(uctGkl.Value, ",")
            For i As Integer = 0 To UBound(STR)
                Dim dt As DataTable = C_Data.Table("SELECT ID FROM T_GKL WHERE UPPER(KURZ) = '" & UCase(STR(i).Replace("'", "''").Trim) & "'")
                If dt.Rows.Count > 0 Then
                    IDs = IDs & IIf(IDs = "", "", ",") & dt.Rows(0)("ID")
                End If
                dt = Nothing
            Next
        End If

        C_POSITION.GridHelpMultiselect = True
        If C_POSITION.GridHelp(Me.ParentForm, uctGkl.ValueCaption, IDs, SQL) Then
            ' This query has no ORDER BY, so the order of the chosen codes is left to the
            ' database.
            SQL = "SELECT KURZ FROM T_GKL WHERE ID IN ( " & IDs & ") "
            uctGkl.Value = ""
            Dim dt As DataTable = C_Data.Table(SQL)
            For i As Integer = 0 To dt.Rows.Count - 1
                uctGkl.Value &= dt.Rows(i)("KURZ") & IIf(i = dt.Rows.Count - 1, "", ", ")
            Next
            dt = Nothing
            uctGkl.Focus()
            Application.DoEvents()
            SendKeys.Send("{ENTER}")
        End If
        C_POSITION.GridHelpMultiselect = False
    End Sub

    ''' <summary>
    ''' Same normalization, checked against T_STKL; no pick list is shown for this field.
    ''' </summary>
    Private Sub uctStkl_ValueChanged() Handles uctStkl.ValueChanged
        If uctStkl.Value = "" Then Exit Sub
        Dim TEMP As String = ""
        Dim STR() As String = Split(uctStkl.Value, ",")
        For i As Integer = 0 To UBound(STR) - 1
            For j As Integer = i + 1 To UBound(STR)
                If STR(i) = "" OrElse STR(j) = "" Then Exit For
                If UCase(STR(i).Replace("'", "''").Trim) = UCase(STR(j).Replace("'", "''").Trim) Then
                    STR(j) = ""
                End If
            Next
        Next
        For n As Integer = 0 To UBound(STR)
            If STR(n) = "" Then Continue For
            Dim dt As DataTable = C_Data.Table("SELECT KURZ FROM T_STKL WHERE UPPER(KURZ) =  '" & UCase(STR(n).Replace("'", "''").Trim) & "' AND ISNULL(UNZULASSIG,0)=0")
            If dt.Rows.Count > 0 Then
                TEMP = TEMP & IIf(TEMP = "", "", ", ") & dt.Rows(0)("KURZ")
            End If
            dt = Nothing
        Next
        uctStkl.Value = TEMP
    End Sub

End Class
