' Applies one batch of changes to contract quantity or price rows whose IDs are held as a
' comma-separated list in SelectedIDs, with bolIstMenge choosing between VERTRAG_MENGEN and
' VERTRAG_PREIS throughout. The change button edits the selected rows in place. The copy button
' first creates one new row per selected ID through a stored procedure and rebuilds SelectedIDs
' from the new IDs, so the following amount and VAT updates land only on the copies. Radio groups
' decide which of three amount fields (percent, absolute, fixed) is editable, and
' PreiseMengeAnderung turns the filled one into an UPDATE. After writes, VERTRAG_KOPF_ANDERUNG is
' called for the affected contracts, and bolChange decides between an error message and closing
' the form.
Imports Microsoft.Data.SqlClient

Imports LanviVo.C_Position
Imports CalbeTra.C_format
Imports LanviVo.C_Lng
Imports LanviVo.C_MssgBox
Imports DorlaVex.C_Data
Imports LanviVo.C_Layout
Imports ObneZo.c_vertrag
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraCharts
Imports ObraBex.C_ImportData
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports GalleZa.cGeo
Imports ObneZoIncl.C_Vz
Imports WfpControlFormFrmCore.cFrmControl
Imports ObneZo.c_Abf
Partial Public Class F_Vertrag_SerienAnderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The label turns bold while the to-length is required but still empty, marking the missing
    ''' value.
    ''' </summary>
    Private Sub ucnLaengeBis_ValueChanged() Handles ucnLaengeBis.ValueChanged

        If ucnLaengeBis.ValueRequired And ucnLaengeBis.Value = "" Then
            lcLangeBis.Font = New System.Drawing.Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Bold)
        Else
            lcLangeBis.Font = New System.Drawing.Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Regular)
        End If
    End Sub

    Private Sub ucnLaengeVon_ValueChanged() Handles ucnLaengeVon.ValueChanged
        ' Entering a from-length makes the to-length required, and clearing it drops that
        ' requirement, e.g. from "4" requires a to-value. The font check is repeated here because
        ' the requirement can change without the to-value changing.
        ucnLaengeBis.ValueRequired = (ucnLaengeVon.Value <> "")
        If ucnLaengeBis.ValueRequired And ucnLaengeBis.Value = "" Then
            lcLangeBis.Font = New System.Drawing.Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Bold)
        Else
            lcLangeBis.Font = New System.Drawing.Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Regular)
        End If
    End Sub

    Private Sub rgMengen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgMengen.SelectedIndexChanged
        ' Leaves exactly one field unlocked: index 0 percent, 1 absolute, 2 fixed value.
        ucnMengenProzentual.ValueLock = (rgMengen.SelectedIndex <> 0)
        ucnMengenAbsolut.ValueLock = (rgMengen.SelectedIndex <> 1)
        ucnMengenFixwert.ValueLock = (rgMengen.SelectedIndex <> 2)
        ' All three are cleared so that a value typed under a previous choice is not picked up by
        ' the non-empty checks in the two button handlers.
        ucnMengenProzentual.Value = ""
        ucnMengenAbsolut.Value = ""
        ucnMengenFixwert.Value = ""
    End Sub

    ''' <summary>
    ''' Same rule for prices: only the field matching the chosen index stays editable, and all three
    ''' are emptied.
    ''' </summary>
    Private Sub rgPreis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgPreis.SelectedIndexChanged
        ucnPreisProzentual.ValueLock = (rgPreis.SelectedIndex <> 0)
        ucnPreisAbsolut.ValueLock = (rgPreis.SelectedIndex <> 1)
        ucnPreisFixwert.ValueLock = (rgPreis.SelectedIndex <> 2)
        ucnPreisProzentual.Value = ""
        ucnPreisAbsolut.Value = ""
        ucnPreisFixwert.Value = ""
    End Sub


    Private Sub PreiseMengeAnderung(ByVal pSelectedIDs As String)

        ' bolIstMenge selects the radio group, column and table together, so only the quantity
        ' fields or only the price fields feed the statement.
        Dim selectedRg As DevExpress.XtraEditors.RadioGroup = CType(IIf(bolIstMenge, rgMengen, rgPreis), DevExpress.XtraEditors.RadioGroup)

        Dim strFeld As String = CStr(IIf(bolIstMenge, "MENGE", "PREIS"))
        Dim strTab As String = CStr(IIf(bolIstMenge, "VERTRAG_MENGEN", "VERTRAG_PREIS"))

        Dim strSQLAendernPreisMenge As String = "UPDATE " & strTab & " SET " & strFeld & " = "

        ' Case 0 is a percentage: new = field + field * p / 100. For example, price 10 with 5
        ' gives 10 + 10 * 0.05 = 10.5. Results above 99999999.99 are capped at 99999999 for
        ' quantities and 99999999.99 for prices, and results below the negative bound are floored
        ' at the negative value.
        Select Case selectedRg.SelectedIndex
            Case 0
                strSQLAendernPreisMenge &= " (CASE WHEN " & strFeld & " + " & strFeld
                strSQLAendernPreisMenge &= " * (" & CStr(CDbl(IIf(bolIstMenge, ucnMengenProzentual.Value, ucnPreisProzentual.Value)) / 100) & ")"
                strSQLAendernPreisMenge &= " > 99999999.99 THEN "
                strSQLAendernPreisMenge &= CStr(IIf(bolIstMenge, "99999999", "99999999.99"))
                strSQLAendernPreisMenge &= " WHEN " & strFeld & " + " & strFeld
                strSQLAendernPreisMenge &= " * (" & CStr(CDbl(IIf(bolIstMenge, ucnMengenProzentual.Value, ucnPreisProzentual.Value)) / 100) & ")"
                strSQLAendernPreisMenge &= " < -99999999.99 THEN "

                strSQLAendernPreisMenge &= "-" & CStr(IIf(bolIstMenge, "99999999", "99999999.99"))
                strSQLAendernPreisMenge &= " ELSE " & strFeld & " + " & strFeld
                strSQLAendernPreisMenge &= " * " & CStr(CDbl(IIf(bolIstMenge, ucnMengenProzentual.Value, ucnPreisProzentual.Value)) / 100)

                strSQLAendernPreisMenge &= " END)"

            ' Case 1 adds the entered text as typed, e.g. PREIS 10 with "2,5" becomes 10 + 2.5
            ' after the comma replacement below, with the same caps as the percentage case.
            Case 1
                strSQLAendernPreisMenge &= " (CASE WHEN " & strFeld & " + " & CStr(IIf(bolIstMenge, ucnMengenAbsolut.Value, ucnPreisAbsolut.Value))
                strSQLAendernPreisMenge &= " > 99999999.99 THEN " & CStr(IIf(bolIstMenge, "99999999", "99999999.99"))
                strSQLAendernPreisMenge &= " WHEN " & strFeld & " + " & CStr(IIf(bolIstMenge, ucnMengenAbsolut.Value, ucnPreisAbsolut.Value))
                strSQLAendernPreisMenge &= " < -99999999.99 THEN "

                strSQLAendernPreisMenge &= "-" & CStr(IIf(bolIstMenge, "99999999", "99999999.99"))
                strSQLAendernPreisMenge &= " ELSE " & strFeld & " + " & CStr(IIf(bolIstMenge, ucnMengenAbsolut.Value, ucnPreisAbsolut.Value))

                strSQLAendernPreisMenge &= " END)"

            ' Case 2 sets the column directly to the entered value, without any cap.
            Case 2
                strSQLAendernPreisMenge &= CStr(IIf(bolIstMenge, ucnMengenFixwert.Value, ucnPreisFixwert.Value))
        End Select

        ' Turns decimal commas into the dot SQL expects, both in typed values and in CStr of the
        ' percentage, e.g. "0,05" becomes "0.05". Because this replaces every comma built so far,
        ' the comma-separated ID list is appended only afterwards.
        strSQLAendernPreisMenge = strSQLAendernPreisMenge.Replace(",", ".")

        strSQLAendernPreisMenge &= " WHERE " & "ID IN (" & pSelectedIDs & ")"

        ExecuteSQL(strSQLAendernPreisMenge)

        ' Hands over a query for the contract IDs of the changed rows.
        VERTRAG_KOPF_ANDERUNG("SELECT ID_VERTRAG FROM " & strTab & " WHERE ID IN (" & pSelectedIDs & ")")

    End Sub

    ''' <summary>
    ''' bolChange is reset so that only writes made during this click count. Nothing runs unless
    ''' RequiredCheckDX passes for gcFilter.
    ''' </summary>
    Private Sub bbiSerienAnderung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick
        bolChange = False
        If Not RequiredCheckDX("", gcFilter) Then
            Exit Sub
        Else
            ' Any filled amount field in either group triggers the update, but PreiseMengeAnderung
            ' reads only the group picked by bolIstMenge.
            If ucnMengenProzentual.Value <> "" Or ucnMengenAbsolut.Value <> "" Or ucnMengenFixwert.Value <> "" Or _
                ucnPreisProzentual.Value <> "" Or ucnPreisAbsolut.Value <> "" Or ucnPreisFixwert.Value <> "" Then
                bolChange = True
                PreiseMengeAnderung(SelectedIDs)
            End If
            If uccMwst.ValueChecked Then
                bolChange = True
                ' VAT is always written to VERTRAG_PREIS, whatever bolIstMenge is. An empty
                ' selection writes NULL.
                ExecuteSQL("UPDATE VERTRAG_PREIS SET ID_T_MWST = " &
                    IIf(uchMwst.ValueID = "", "NULL", uchMwst.ValueID) & " WHERE ID IN (" & SelectedIDs & ")")
                VERTRAG_KOPF_ANDERUNG("SELECT ID_VERTRAG FROM VERTRAG_PREIS WHERE ID IN (" & SelectedIDs & ")")
            End If
            Dim arrIDs As String() = SelectedIDs.Split(",")
            If uccGkl.ValueChecked Or uccHolzart.ValueChecked Or uccHolzsorte.ValueChecked Or uccLaenge.ValueChecked Or uccStkl.ValueChecked _
                Or uccAbfOrtName.ValueChecked Or uccListendatumBis.ValueChecked Or uccLosdatumBis.ValueChecked Or uccPolterdatumBis.ValueChecked Then
                bolChange = True
                ' The selection text is rebuilt per row from GetNewSelection with single quotes
                ' doubled, so each row needs its own statement.
                For Each StrID As String In arrIDs
                    ExecuteSQL("UPDATE " & If(bolIstMenge, "VERTRAG_MENGEN", "VERTRAG_PREIS") & " SET SELEKTION_NG = '" & Replace(GetNewSelection(StrID), "'", "''") & "' WHERE ID = " & StrID)

                    VERTRAG_KOPF_ANDERUNG("SELECT ID_VERTRAG FROM " & If(bolIstMenge, "VERTRAG_MENGEN", "VERTRAG_PREIS") & " WHERE ID IN (" & StrID & ")")

                    If Not bolIstMenge Then CustomUpdAfterVertragPreisSave("0" & StrID)

                Next
            End If
            ' Regenerates each row's description through AutoGenerateBezeichnung, one statement
            ' per ID.
            If bciBeziechAktualisieren.Checked Then
                bolChange = True
                For Each StrID As String In arrIDs

                    ExecuteSQL("UPDATE " & If(bolIstMenge, "VERTRAG_MENGEN", "VERTRAG_PREIS") & " SET BEZEICHNUNG = '" & Replace(AutoGenerateBezeichnung(CInt(StrID)), "'", "''") & "' WHERE ID = " & StrID)
                Next
            End If
            ' When nothing was written, an error message is shown and focus moves to the amount
            ' field that is active for the current mode.
            If Not bolChange Then
                Meldung("FE-GL-36", LanviVo.ucMssgBoxTyp.Critical, "", "")
                If bolIstMenge Then
                    Select Case rgMengen.SelectedIndex
                        Case 0
                            ucnMengenProzentual.Focus()
                        Case 1
                            ucnMengenAbsolut.Focus()
                        Case 2
                            ucnMengenFixwert.Focus()
                    End Select
                Else
                    Select Case rgPreis.SelectedIndex
                        Case 0
                            ucnPreisProzentual.Focus()
                        Case 1
                            ucnPreisAbsolut.Focus()
                        Case 2
                            ucnPreisFixwert.Focus()
                    End Select
                End If

            Else
                ' After any write, an information message is shown and the form closes, which also
                ' triggers the FormClosing handler.
                Meldung("IN-GL-32", LanviVo.ucMssgBoxTyp.Information, "", "")
                Me.Close()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Trims the text and removes spaces around commas. The loops repeat because a single Replace
    ''' pass leaves pairs behind, e.g. " 1 , 2,  3 " becomes "1,2,3".
    ''' </summary>
    Private Function StrIns(ByVal value As String) As String
        value = Trim(value)
        While InStr(value, ", ") <> 0
            value = Replace(value, ", ", ",")
        End While
        While InStr(value, " ,") <> 0
            value = Replace(value, " ,", ",")
        End While
        StrIns = value

    End Function

    Private Sub F_Vertrag_SerienAnderung_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including the Me.Close calls after a change or a copy.
        SaveFormDX(Me)
    End Sub

    Private Sub bbiKopieren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKopieren.ItemClick
        Dim strSQL As String
        Dim curID As Integer
        Dim dtInsTable As DataTable

        Dim strTab As String = CStr(IIf(bolIstMenge, "VERTRAG_MENGEN", "VERTRAG_PREIS"))

        ' The source IDs are captured before SelectedIDs is cleared, because SelectedIDs is
        ' rebuilt below to hold only the IDs of the new rows.
        Dim StrIDs As String() = SelectedIDs.Split(",")
        SelectedIDs = ""
        bolKopieren = True

        For Each strID As String In StrIDs
            strSQL = "SELECT * FROM " & strTab & " WHERE ID = " & strID
            dtInsTable = Table(strSQL)
            ' MAX(ORDNUNG) is read inside the loop, so two copies in the same contract get
            ' consecutive numbers: with a max of 7, the first copy gets 8 and the next reads 8 and
            ' gets 9.
            Dim intLastOrdnung As Integer = CInt(Table("SELECT MAX(ORDNUNG) FROM " & strTab & " WHERE ID_VERTRAG = " & dtInsTable.Rows(0)("ID_VERTRAG")).Rows(0)(0))
            Dim curBezeichnung As String
            ' The description is regenerated only when the checkbox is set and IsQuickSelection
            ' accepts the source's SELEKTION_NG split on ";". Otherwise the source text is copied.
            ' Quotes are doubled here already.
            If bciBeziechAktualisieren.Checked AndAlso IsQuickSelection(dtInsTable.Rows(0)("SELEKTION_NG").ToString.Split(";")) Then
                curBezeichnung = Replace(AutoGenerateBezeichnung(CInt(strID)), "'", "''")
            Else
                curBezeichnung = Replace(dtInsTable.Rows(0)("BEZEICHNUNG").ToString, "'", "''")
            End If
            ' The selection for the copy is computed from the source row's ID.
            Dim curSelektion As String = GetNewSelection(CInt(strID))

            If bolIstMenge Then

                Dim CMD As String = "wfp_VERTRAG_MENGEN_INS"
                Dim Param() As SqlParameter = {ParBindInt32("pIdVertragKopf", dtInsTable.Rows(0)("ID_VERTRAG"))}
                ' The procedure receives the source's contract ID, and the first cell of its
                ' result is used as the new row's ID. The UPDATE that follows fills that row from
                ' the source, writing NULL for empty values.
                curID = CInt(Table(CMD, Param).Rows(0)(0))
                strSQL = "UPDATE " & strTab & " SET " &
                        " ORDNUNG = " & CStr(intLastOrdnung + 1) &
                        ", BEZEICHNUNG = " & IIf(curBezeichnung = "", "NULL", " '" & curBezeichnung & "' ") & "," &
                        " SELEKTION_NG  = " & IIf(curSelektion = "", "NULL", " '" & Replace(curSelektion, "'", "''") & "' ") & "," &
                        " MENGE = " & IIf(dtInsTable.Rows(0)("MENGE").ToString = "", "NULL", dtInsTable.Rows(0)("MENGE")) & "," &
                        " ID_T_ME = " & IIf(dtInsTable.Rows(0)("ID_T_ME").ToString = "", "NULL", dtInsTable.Rows(0)("ID_T_ME")) &
                        " WHERE ID = " & curID

            Else

                Dim cmd As String = "wfp_VERTRAG_PREIS_INS"
                Dim Param() As SqlParameter = {ParBindInt32("pIdVertragKopf", dtInsTable.Rows(0)("ID_VERTRAG"))}
                curID = CInt(Table(cmd, Param).Rows(0)(0))
                ' Here curSelektion's quotes are doubled inline, while curBezeichnung was already
                ' escaped above.
                strSQL = "UPDATE VERTRAG_PREIS SET " &
                        " ORDNUNG = " & CStr(intLastOrdnung + 1) &
                        ", BEZEICHNUNG = " & IIf(curBezeichnung = "", "NULL", " '" & curBezeichnung & "' ") & "," &
                        " SELEKTION_NG  = " & IIf(curSelektion = "", "NULL", " '" & Replace(curSelektion, "'", "''") & "' ") & "," &
                        " ID_T_ME = " & IIf(dtInsTable.Rows(0)("ID_T_ME").ToString = "", "NULL", dtInsTable.Rows(0)("ID_T_ME")) & "," &
                        " PREIS = " & IIf(dtInsTable.Rows(0)("PREIS").ToString = "", "NULL", Replace(dtInsTable.Rows(0)("PREIS").ToString, ",", ".")) &
                        " WHERE ID = " & curID
            End If

            ExecuteSQL(strSQL)

            ' New IDs are joined with ", ", e.g. "101, 102", and become the target of the updates
            ' after the loop.
            SelectedIDs &= IIf(SelectedIDs = "", "", ", ") & curID

            ' Unlike the other calls, this one passes the contract ID value itself rather than a
            ' query text.
            VERTRAG_KOPF_ANDERUNG(dtInsTable.Rows(0)("ID_VERTRAG"))

        Next
        ' Same amount and VAT updates as the change button, but applied only to the copies.
        If ucnMengenProzentual.Value <> "" Or ucnMengenAbsolut.Value <> "" Or ucnMengenFixwert.Value <> "" Or
             ucnPreisProzentual.Value <> "" Or ucnPreisAbsolut.Value <> "" Or ucnPreisFixwert.Value <> "" Then
            bolChange = True
            PreiseMengeAnderung(SelectedIDs)
        End If
        If uccMwst.ValueChecked Then
            bolChange = True
            strSQL = "UPDATE VERTRAG_PREIS SET ID_T_MWST = " &
                IIf(uchMwst.ValueID = "", "NULL", uchMwst.ValueID) & " WHERE ID IN (" & SelectedIDs & ")"
            ExecuteSQL(strSQL)

            VERTRAG_KOPF_ANDERUNG("SELECT ID_VERTRAG FROM VERTRAG_PREIS WHERE ID IN (" & SelectedIDs & ")")

        End If

        ' Set unconditionally, because the copies were written even if no field changed. The form
        ' closes without a message.
        bolChange = True

        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds a description of at most 80 characters from parts joined by "/". For each part, a
    ''' value typed on the form wins. Otherwise a checked checkbox blanks the part, and an unchecked
    ''' one keeps the stored part that was passed to IsQuickSelection along with the row's selection
    ''' split on ";".
    ''' </summary>
    Private Function AutoGenerateBezeichnung(ByVal ID As Integer) As String
        Dim strBez As String = ""
        Dim strHolzart As String = ""
        Dim strHolzsorte As String = ""
        Dim strGkl As String = ""
        Dim strStkl As String = ""
        Dim strLaengeVon As String = ""
        Dim strLaengeBis As String = ""
        Dim strAbfOrt As String = ""
        Dim strListendatum As String = ""
        Dim strLosdatum As String = ""
        Dim strPolterdatum As String = ""

        IsQuickSelection(Split(selectTAG(ID), ";"), strHolzart, strHolzsorte, strGkl, strStkl, strLaengeVon, strLaengeBis, strAbfOrt, strListendatum, strLosdatum, strPolterdatum)

        ' Takes the second character of to_string(0, "0.0") as the decimal separator and uses it
        ' in place of the dot in stored lengths, e.g. "4.5" becomes "4,5" when that character is a
        ' comma.
        strLaengeVon = strLaengeVon.Replace(".", Mid(to_string(0, "0.0"), 2, 1))
        strLaengeBis = strLaengeBis.Replace(".", Mid(to_string(0, "0.0"), 2, 1))

        ' For the wood type, a checked box uses the form value even when it is empty.
        strBez &= If(Not uccHolzart.ValueChecked, strHolzart, uctHolzart.Value)
        ' A slash is added only when text already exists and the new part is non-empty, so empty
        ' parts leave no double slashes.
        strBez &= If(uctHolzsorte.Value = "", If(Not uccHolzsorte.ValueChecked, If(strBez = "" Or strHolzsorte = "", "", "/") & strHolzsorte, ""), If(strBez = "", "", "/") & uctHolzsorte.Value)
        strBez &= If(uctGkl.Value = "", If(Not uccGkl.ValueChecked, If(strBez = "" Or strGkl = "", "", "/") & strGkl, ""), If(strBez = "", "", "/") & uctGkl.Value)
        strBez &= If(uctStkl.Value = "", If(Not uccStkl.ValueChecked, If(strBez = "" Or strStkl = "", "", "/") & strStkl, ""), If(strBez = "", "", "/") & uctStkl.Value)
        strBez &= If(ucnLaengeVon.Value = "", If(Not uccLaenge.ValueChecked, If(strBez = "" Or strLaengeVon = "", "", "/") & strLaengeVon & If(strLaengeVon = "", "", "m"), ""), If(strBez = "", "", "/") & ucnLaengeVon.Value.ToString() & "m")
        ' A to-length follows a from-length as a range, giving e.g. "Fi/4m - 6m". Without a
        ' from-length it gets a slash instead, giving "/6m".
        strBez &= If(ucnLaengeBis.Value = "", If(Not uccLaenge.ValueChecked, If(strBez = "" Or strLaengeBis = "", "", If(strLaengeVon = "", "/", " - ")) & strLaengeBis & If(strLaengeBis = "", "", "m"), ""), If(strBez = "", "", If(ucnLaengeVon.Value = "", "/", " - ")) & ucnLaengeBis.Value & "m")
        strBez &= If(uctAbfOrtName.Value = "", If(Not uccAbfOrtName.ValueChecked, If(strBez = "" Or strAbfOrt = "", "", "/") & strAbfOrt, ""), If(strBez = "", "", "/") & uctAbfOrtName.Value)
        ' For the dates the checkbox test is written the other way round, but the effect is the
        ' same: checked blanks the part, unchecked keeps the stored date.
        strBez &= If(ucdListendatumBis.Value = "", If(uccListendatumBis.ValueChecked, "", If(strBez = "" Or strListendatum = "", "", "/") & strListendatum), If(strBez = "", "", "/") & ucdListendatumBis.Value)
        strBez &= If(ucdLosdatumBis.Value = "", If(uccLosdatumBis.ValueChecked, "", If(strBez = "" Or strLosdatum = "", "", "/") & strLosdatum), If(strBez = "", "", "/") & ucdLosdatumBis.Value)
        strBez &= If(ucdPolterdatumBis.Value = "", If(uccPolterdatumBis.ValueChecked, "", If(strBez = "" Or strPolterdatum = "", "", "/") & strPolterdatum), If(strBez = "", "", "/") & ucdPolterdatumBis.Value)

        ' Truncates the description to its first 80 characters.
        strBez = Strings.Left(strBez, 80)
        Return strBez
    End Function

End Class
