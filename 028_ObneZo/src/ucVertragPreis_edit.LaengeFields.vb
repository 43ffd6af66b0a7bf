' Edits one contract price position. It covers a multi-select lookup for the Stkl codes and a
' selection dialog that clears the single filter fields. It also handles an in-grid edit mode in
' which every closed cell editor writes its value straight to VERTRAG_PREIS or
' VERTRAG_ABRECH_PREIS and recomputes the row's sum columns. The length-from and length-to fields
' keep each other's required flags and label weight in step. The form-level state selectTag,
' bolReadOnly, bolChange and the defaultVonPflicht/defaultBisPflicht flags is shared with the rest
' of the class.
Imports DorlaVex
Imports LanviVo
Imports ValvaLia
Imports CalneRio

Partial Class ucVertragPreis_edit
    Inherits ucBaseVertragPreis_Edit

    ''' <summary>
    ''' Turns the comma-separated codes in uctStkl into an ID filter so the grid help opens with
    ''' them preselected. If the user confirms, the field is rewritten from the IDs as codes sorted
    ''' by KURZ.
    ''' </summary>
    Private Sub uctStkl_ValuePressCtrl() Handles uctStkl.ValuePressCtrl

        Dim strSQL As String = "SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG  FROM T_STKL WHERE ISNULL(T_STKL.UNZULASSIG,0)=0 ORDER BY T_STKL.LDNR"
        Dim strFilter As String = ""

        If uctStkl.Value <> "" Then

            Dim strSplitArr() As String

            strSplitArr = Split(uctStkl.Value, ",")

            ' Each token is trimmed, uppercased and has quotes doubled before lookup, so " fi"
            ' matches KURZ "FI". Codes with no match are dropped silently, and only the first
            ' matching row's ID is used.
            For i As Integer = 0 To UBound(strSplitArr)
                Dim dtFind As DataTable

                dtFind = C_Data.Table("SELECT ID FROM T_STKL WHERE UPPER(KURZ) = '" & UCase(strSplitArr(i).Replace("'", "''").Trim) & "'")
                If dtFind.Rows.Count > 0 Then
                    ' For example, tokens found with IDs 3 and 7 give strFilter "3,7". An empty
                    ' uctStkl leaves strFilter as "".
                    strFilter = strFilter & IIf(strFilter = "", "", ",") & dtFind.Rows(0)("ID")
                End If
                dtFind = Nothing
            Next

        End If

        ' The multiselect flag is only meant for this lookup and is reset at the end whether the
        ' dialog was confirmed or cancelled.
        C_Position.GridHelpMultiselect = True
        If C_Position.GridHelp(ParentForm, uctStkl.ValueCaption, strFilter, strSQL) Then
            Dim dtWerte As DataTable
            strSQL = "SELECT KURZ FROM T_STKL WHERE ID IN ( " & strFilter & ")  ORDER BY KURZ "

            uctStkl.Value = ""
            dtWerte = C_Data.Table(strSQL)
            For iR As Integer = 0 To dtWerte.Rows.Count - 1
                ' Adds ", " after every code except the last, so rows A and B yield "A, B".
                uctStkl.Value &= dtWerte.Rows(iR)("KURZ") & IIf(iR = dtWerte.Rows.Count - 1, "", ", ")
            Next
            dtWerte = Nothing

            ' Focusing the field, flushing pending messages and sending Enter lets the control
            ' handle the new value as if the user had confirmed it by keyboard.
            uctStkl.Focus()
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.SendKeys.Send("{ENTER}")
        End If

        C_Position.GridHelpMultiselect = False

    End Sub


    Private Sub sbSelektion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbSelektion.Click

        ' strRECH_ID takes the string "-1" from the integer literal.
        Dim f As New F_Selection
        Dim strRECH_ID As String = -1

        ' The dialog opens read-only when the form is read-only or saving is disabled.
        If f.Run("RECH_HDS", "SEL_VERTRAG_PREIS", strRECH_ID, selectTag, bolReadOnly Or Not bbiSpeichern.Enabled) Then
            ' The checkbox shows whether selectTag holds any non-blank text. The single filter
            ' fields are then cleared because a selection replaces them.
            uccSelektion.ValueChecked = Trim(selectTag) <> ""
            uctHolzart.Value = ""
            uctHolzsorte.Value = ""
            uctGkl.Value = ""
            uctStkl.Value = ""
            ucnLaengeVon.Value = ""
            ucnLaengeBis.Value = ""
            uctAbfOrtName.Value = ""

            ' Both lengths were just cleared, so the required flags fall back to defaultBisPflicht
            ' and defaultVonPflicht.
            ucnLaengeBis.ValueRequired = (ucnLaengeVon.Value <> "" Or defaultBisPflicht)
            If ucnLaengeBis.ValueRequired And ucnLaengeBis.Value = "" Then
                lcLangeBis.Font = New Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Bold)
            Else
                lcLangeBis.Font = New Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Regular)
            End If
            ucnLaengeVon.ValueRequired = (ucnLaengeBis.Value <> "" Or defaultVonPflicht)

            ucdListendatumBis.Value = ""
            ucdPolterdatumBis.Value = ""
            ucdLosdatumBis.Value = ""

        End If
        f.Dispose()

        ' This runs even when the dialog was cancelled: uccAllAus may only stay checked while a
        ' selection is active.
        If uccAllAus.ValueChecked And Not uccSelektion.ValueChecked Then
            uccAllAus.ValueChecked = False
        End If

    End Sub

    Private Sub btsiEdit_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btsiEdit.CheckedChanged

        ' While grid editing is on, every other command is disabled so rows cannot be added, moved
        ' or removed under an open editor.
        If btsiEdit.Checked Then
            sbSelektion.Enabled = False
            bbiNeu.Enabled = False
            bbiBearbeiten.Enabled = False
            bbiLoschen.Enabled = False
            bbiKopieren.Enabled = False
            bbiUp.Enabled = False
            bbiDown.Enabled = False
            bbiSerienAnderung.Enabled = False
            bbiAKhinzufügen.Enabled = False
            bbiAKloschen.Enabled = False
            bbiAKAdrandern.Enabled = False
            bbiAKCheck.Enabled = False
            bbiAKUnCheck.Enabled = False
            bbiClose.Enabled = False

            gvPreis.OptionsBehavior.Editable = True
            gvPreis.OptionsSelection.EnableAppearanceFocusedCell = True
            gvPreis.FocusedColumn = gvPreis.Columns("PREIS")
            gvPreis.Focus()
            gvPreis.ShowEditor()

        Else
            ' Closing the editor first raises HiddenEditor, which stores the last typed value
            ' before the grid is refreshed.
            gvPreis.CloseEditor()
            gvPreis.UpdateCurrentRow()
            gvPreis.OptionsSelection.EnableAppearanceFocusedCell = False

            gvPreis.OptionsBehavior.Editable = False
            sbSelektion.Enabled = True

            EnableButtons(True)
            SumPreis(0)

            ' Remembers the focused row's ID so RefreshGrid can return to it. It stays 0 when the
            ' focused handle is negative.
            Dim intID As Integer = 0
            If gvPreis.FocusedRowHandle >= 0 Then
                intID = gvPreis.GetDataRow(gvPreis.FocusedRowHandle)("ID").ToString
            End If
            RefreshGrid(intID)
            bolChange = True
        End If


    End Sub

    ''' <summary>
    ''' Stores the focused cell as soon as its editor closes, then rebuilds the row's PREISSUM and
    ''' PREISLIEF. NICHT_DRUCKEN is written as 1 or 0, with DBNull counting as 0. PREIS is written
    ''' with commas turned into dots, so "12,5" becomes 12.5, and DBNull becomes NULL.
    ''' </summary>
    Private Sub gvPreis_HiddenEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gvPreis.HiddenEditor

        If gvPreis.FocusedColumn.FieldName = "NICHT_DRUCKEN" Then
            C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET " & gvPreis.FocusedColumn.FieldName & " = " & IIf(Not IsDBNull(gvPreis.GetFocusedValue) AndAlso gvPreis.GetFocusedValue, 1, 0) & "" & " WHERE ID = " & gvPreis.GetFocusedRowCellValue("ID"))
            VERTRAG_KOPF_ANDERUNG()
        ElseIf gvPreis.FocusedColumn.FieldName = "PREIS" Then
            C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET " & gvPreis.FocusedColumn.FieldName & " = " & IIf(IsDBNull(gvPreis.GetFocusedValue), "NULL", Replace(gvPreis.GetFocusedValue.ToString, ",", ".")) & "" & " WHERE ID = " & gvPreis.GetFocusedRowCellValue("ID"))
            SumPreis(gvPreis.GetFocusedRowCellValue("ID"))
            VERTRAG_KOPF_ANDERUNG()

        Else

            ' Any other column name carries a VERTRAG_ABRECH ID from the sixth character on, so
            ' "PREIS42" and "ID_ME42" both refer to 42.
            Dim intABRECH_PREISID As Integer = 0
            Dim dt As DataTable = C_Data.Table("SELECT ID FROM VERTRAG_ABRECH_PREIS WHERE ID_VERTRAG_ABRECH = " & Mid(gvPreis.FocusedColumn.FieldName, 6) & "AND ID_VERTRAG_PREIS = " & gvPreis.GetFocusedRowCellValue("ID"))

            ' An existing link row is used only when exactly one is found; otherwise
            ' intABRECH_PREISID stays 0.
            If dt.Rows.Count = 1 Then
                intABRECH_PREISID = dt.Rows(0)(0)
            End If
            dt = Nothing

            ' A unit column only updates an existing link row. A null unit, or no link row yet, is
            ' ignored.
            If Mid(gvPreis.FocusedColumn.FieldName, 1, 5) = "ID_ME" Then
                If Not IsDBNull(gvPreis.GetFocusedValue) AndAlso intABRECH_PREISID <> 0 Then
                    C_Data.ExecuteSQL("UPDATE VERTRAG_ABRECH_PREIS SET ID_T_ME = " & gvPreis.GetFocusedValue & " WHERE ID = " & intABRECH_PREISID)
                End If
            Else
                ' Clearing a price deletes its link row. Entering one inserts a new row or updates
                ' the existing one.
                If IsDBNull(gvPreis.GetFocusedValue) Then
                    If intABRECH_PREISID <> 0 Then
                        C_Data.ExecuteSQL("DELETE FROM VERTRAG_ABRECH_PREIS WHERE ID = " & intABRECH_PREISID)
                        SumPreis(gvPreis.GetFocusedRowCellValue("ID"))
                        VERTRAG_KOPF_ANDERUNG()
                    End If
                Else
                    If intABRECH_PREISID = 0 Then
                        C_Data.ExecuteSQL("INSERT INTO VERTRAG_ABRECH_PREIS (ID_VERTRAG_ABRECH,ID_VERTRAG_PREIS,PREIS) VALUES (" & Mid(gvPreis.FocusedColumn.FieldName, 6) & "," & gvPreis.GetFocusedRowCellValue("ID") & "," & Replace(gvPreis.GetFocusedValue.ToString, ",", ".") & ")")
                    Else
                        C_Data.ExecuteSQL("UPDATE VERTRAG_ABRECH_PREIS SET PREIS = " & Replace(gvPreis.GetFocusedValue.ToString, ",", ".") & " WHERE ID = " & intABRECH_PREISID)
                    End If
                    SumPreis(gvPreis.GetFocusedRowCellValue("ID"))
                    VERTRAG_KOPF_ANDERUNG()
                End If
            End If

        End If

        ' Recomputes the row sums from the data row. PREIS is added to both totals, and every
        ' other non-empty PREIS… column except the two sum columns is subtracted from decSumGrund.
        ' It is subtracted from decSumNGrund only when band "gb" plus its suffix has Tag "1".
        ' Example: PREIS 100, PREIS42 10 (tag "1") and PREIS43 5 (other tag) give PREISSUM 85 and
        ' PREISLIEF 90.
        Dim bolOK As Boolean = False
        Dim decSumGrund As Decimal = 0
        Dim decSumNGrund As Decimal = 0
        Dim drV As DataRow = gvPreis.GetFocusedDataRow
        For iCol As Integer = 0 To gvPreis.Columns.Count - 1
            If gvPreis.Columns(iCol).FieldName <> "PREISSUM" AndAlso gvPreis.Columns(iCol).FieldName <> "PREISLIEF" AndAlso drV(gvPreis.Columns(iCol).FieldName).ToString <> "" Then
                If gvPreis.Columns(iCol).FieldName = "PREIS" Then
                    decSumGrund += drV(gvPreis.Columns(iCol).FieldName)
                    decSumNGrund += drV(gvPreis.Columns(iCol).FieldName)
                    bolOK = True
                ElseIf Mid(gvPreis.Columns(iCol).FieldName, 1, 5) = "PREIS" Then
                    decSumGrund -= drV(gvPreis.Columns(iCol).FieldName)
                    If gvPreis.Bands("gb" & Mid(gvPreis.Columns(iCol).FieldName, 6)).Tag = "1" Then
                        decSumNGrund -= drV(gvPreis.Columns(iCol).FieldName)
                    End If
                    bolOK = True
                End If
            End If
        Next

        ' The sum columns are only written when present. They become DBNull when no price cell
        ' held a value.
        If Not gvPreis.Columns("PREISSUM") Is Nothing Then
            If bolOK = False Then
                gvPreis.SetFocusedRowCellValue("PREISSUM", DBNull.Value)
            Else
                gvPreis.SetFocusedRowCellValue("PREISSUM", decSumGrund)
            End If
        End If

        If Not gvPreis.Columns("PREISLIEF") Is Nothing Then
            If bolOK = False Then
                gvPreis.SetFocusedRowCellValue("PREISLIEF", DBNull.Value)
            Else
                gvPreis.SetFocusedRowCellValue("PREISLIEF", decSumNGrund)
            End If
        End If
    End Sub

    Private Sub gvPreis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvPreis.KeyDown

        If e.KeyCode = Keys.Enter Then
            If gvPreis.IsLastRow Then

            End If
        End If

    End Sub

    Private Sub ucnLaengeBis_ValueChanged() Handles ucnLaengeBis.ValueChanged

        ' The label turns bold while the to-length is required but still empty. The from-length
        ' becomes required once a to-length exists or the default demands it.
        If ucnLaengeBis.ValueRequired And ucnLaengeBis.Value = "" Then
            lcLangeBis.Font = New Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Bold)
        Else
            lcLangeBis.Font = New Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Regular)
        End If
        ucnLaengeVon.ValueRequired = (ucnLaengeBis.Value <> "" Or defaultVonPflicht)

    End Sub

    ''' <summary>
    ''' Enter on the to-length field jumps straight to the save button.
    ''' </summary>
    Private Sub ucnLaengeBis_ValuePressEnter() Handles ucnLaengeBis.ValuePressEnter
        C_Focus.SetFocus(Me, bbiSpeichern)
    End Sub

    ''' <summary>
    ''' Tab in either direction also jumps straight to the save button.
    ''' </summary>
    Private Sub ucnLaengeBis_ValuePressTab(ByVal pForward As Boolean) Handles ucnLaengeBis.ValuePressTab
        C_Focus.SetFocus(Me, bbiSpeichern)
    End Sub


    ''' <summary>
    ''' Fills uctBezeichnung when it is empty, or always when option VERTRAG_POS_BEZ_AKTUAL is 1.
    ''' This happens only if one of the first six fields has a value, so the place and date fields
    ''' alone never trigger it.
    ''' </summary>
    Private Sub AutoGenerateBezeichnung()

        If uctBezeichnung.Value = "" OrElse C_Optionen.GetNumber("VERTRAG_POS_BEZ_AKTUAL") = 1 Then
            If uctHolzart.Value <> "" Or uctHolzsorte.Value <> "" Or uctGkl.Value <> "" Or uctStkl.Value <> "" Or ucnLaengeVon.Value <> "" Or ucnLaengeBis.Value <> "" Then
                ' Parts are joined by "/" with no leading separator, and lengths get "m". The
                ' to-length follows the from-length with " - ". Holzart "FI", from 4 and to 5 give
                ' "FI/4m - 5m"; without a from-length the result is "FI/5m".
                uctBezeichnung.Value = uctHolzart.Value
                uctBezeichnung.Value &= IIf(uctHolzsorte.Value = "", "", IIf(uctBezeichnung.Value = "", "", "/") & uctHolzsorte.Value)
                uctBezeichnung.Value &= IIf(uctGkl.Value = "", "", IIf(uctBezeichnung.Value = "", "", "/") & uctGkl.Value)
                uctBezeichnung.Value &= IIf(uctStkl.Value = "", "", IIf(uctBezeichnung.Value = "", "", "/") & uctStkl.Value)
                uctBezeichnung.Value &= IIf(ucnLaengeVon.Value = "", "", IIf(uctBezeichnung.Value = "", "", "/") & ucnLaengeVon.Value & "m")
                uctBezeichnung.Value &= IIf(ucnLaengeBis.Value = "", "", IIf(uctBezeichnung.Value = "", "", IIf(ucnLaengeVon.Value = "", "/", " - ")) & ucnLaengeBis.Value & "m")
                uctBezeichnung.Value &= IIf(uctAbfOrtName.Value = "", "", IIf(uctBezeichnung.Value = "", "", "/") & uctAbfOrtName.Value)
                uctBezeichnung.Value &= IIf(ucdListendatumBis.Value = "", "", IIf(uctBezeichnung.Value = "", "", "/") & ucdListendatumBis.Value)
                uctBezeichnung.Value &= IIf(ucdPolterdatumBis.Value = "", "", IIf(uctBezeichnung.Value = "", "", "/") & ucdPolterdatumBis.Value)
                uctBezeichnung.Value &= IIf(ucdLosdatumBis.Value = "", "", IIf(uctBezeichnung.Value = "", "", "/") & ucdLosdatumBis.Value)
                ' Cut to the field's maximum length.
                uctBezeichnung.Value = Strings.Left(uctBezeichnung.Value, uctBezeichnung.ValueMaxLenght)
            End If
        End If
    End Sub

    Private Sub ucnLaengeVon_ValueChanged() Handles ucnLaengeVon.ValueChanged

        ' Entering a from-length makes the to-length required and copies the from-length into an
        ' empty to-length, so from 4 gives to 4.
        ucnLaengeBis.ValueRequired = (ucnLaengeVon.Value <> "" Or defaultBisPflicht)
        If ucnLaengeBis.Value = "" Then
            ucnLaengeBis.Value = ucnLaengeVon.Value
        End If

        ' This only removes the bold. Bolding is done in the to-length handler and after the
        ' selection dialog.
        If Not (ucnLaengeBis.ValueRequired And ucnLaengeBis.Value = "") Then
            lcLangeBis.Font = New Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Regular)
        End If

    End Sub

End Class
