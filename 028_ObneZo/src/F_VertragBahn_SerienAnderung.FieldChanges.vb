' Copies selected rail price rows of a contract and can then change their prices in bulk, while
' checkbox handlers lock and clear the optional inputs that the copy and the naming read. The copy
' handler duplicates each ID in SelectedIDs into a new row placed last in its contract's order,
' can rename it through AutoGenerateBezeichnung, and replaces SelectedIDs with the new IDs. If any
' price input is filled, those new IDs go to PreiseMengeAnderung, which applies the percentage,
' absolute or fixed change chosen in rgPreis as one UPDATE. bolKopieren and bolChange are set
' before the form closes.
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraEditors
Imports CalbeTra
Imports DorlaVex
Imports DevExpress.XtraPrinting
Imports System.Runtime.InteropServices
Imports ObraBex

Partial Public Class F_VertragBahn_SerienAnderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiKopieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKopieren.ItemClick
        ' SelectedIDs is emptied here and rebuilt with the new row IDs, so the later price update
        ' touches only the copies and never the source rows.
        Dim arSelectIDs() As String = SelectedIDs.Split(",")
        SelectedIDs = ""
        Dim tmp_Bezeichnung As String

        Dim MaxOrdnung As Integer
        bolKopieren = True
        Dim i As Integer
        Dim dtKopiere As DataTable
        For i = arSelectIDs.GetLowerBound(0) To arSelectIDs.GetUpperBound(0)
            dtKopiere = C_Data.Table("SELECT * FROM VERTRAG_PREIS_BAHN WHERE ID = " & arSelectIDs(i))
            ' The source row belongs to this contract, so MAX is never NULL; the copy gets MAX + 1
            ' and goes after every existing row.
            MaxOrdnung = C_Data.Table("SELECT MAX(ORDNUNG) FROM VERTRAG_PREIS_BAHN WHERE ID_VERTRAG = " & dtKopiere.Rows(0).Item("ID_VERTRAG")).Rows(0).Item(0)
            If bciBeziechAktualisieren.Checked Then
                tmp_Bezeichnung = AutoGenerateBezeichnung(arSelectIDs(i))
            Else
                tmp_Bezeichnung = dtKopiere.Rows(0).Item("BEZEICHNUNG").ToString
            End If

            Dim tmp_NewID As Integer
            ' Only ID_VERTRAG is inserted. OUTPUT INSERTED.ID in a table variable returns the new
            ' identity so the UPDATE below can target it.
            tmp_NewID = C_Data.Table("declare @ID_NEW table (ID int) " &
                             " INSERT INTO VERTRAG_PREIS_BAHN (ID_VERTRAG) OUTPUT INSERTED.ID into @ID_NEW VALUES ( " & dtKopiere.Rows(0).Item("ID_VERTRAG") & ") " &
                             " SELECT ID FROM @ID_NEW ").Rows(0).Item(0)
            ' Empty source values become NULL. Numbers have commas turned into dots so a
            ' decimal-comma culture still yields valid SQL literals, e.g. "12,5" becomes 12.5. The
            ' date is formatted as dd.MM.yyyy before TransDate_toSQL converts it.
            C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET " &
                " ORDNUNG = " & (MaxOrdnung + 1) & " , BEZEICHNUNG = " & IIf(tmp_Bezeichnung = "", "NULL", " '" & Replace(tmp_Bezeichnung, "'", "''") & "' ") &
                " , ID_T_ME = " & IIf(dtKopiere.Rows(0).Item("ID_T_ME").ToString = "", "NULL", dtKopiere.Rows(0).Item("ID_T_ME")) &
                " , PREIS = " & IIf(dtKopiere.Rows(0).Item("PREIS").ToString = "", "NULL", Replace(dtKopiere.Rows(0).Item("PREIS").ToString, ",", ".")) &
                " , ID_T_TRANSPORTMITTEL = " & IIf(dtKopiere.Rows(0).Item("ID_T_TRANSPORTMITTEL").ToString = "", "NULL", Replace(dtKopiere.Rows(0).Item("ID_T_TRANSPORTMITTEL").ToString, ",", ".")) &
                " , KM_VON = " & IIf(dtKopiere.Rows(0).Item("KM_VON").ToString = "", "NULL", Replace(dtKopiere.Rows(0).Item("KM_VON").ToString, ",", ".")) &
                " , KM_BIS = " & IIf(dtKopiere.Rows(0).Item("KM_BIS").ToString = "", "NULL", Replace(dtKopiere.Rows(0).Item("KM_BIS").ToString, ",", ".")) &
                " , ID_T_BAHN_STATION = " & IIf(dtKopiere.Rows(0).Item("ID_T_BAHN_STATION").ToString = "", "NULL", dtKopiere.Rows(0).Item("ID_T_BAHN_STATION").ToString) &
                " , DATUM_GUELTIG_BIS = " & IIf(dtKopiere.Rows(0).Item("DATUM_GUELTIG_BIS").ToString = "", "NULL", c_format.TransDate_toSQL(c_format.to_string(dtKopiere.Rows(0).Item("DATUM_GUELTIG_BIS"), "dd.MM.yyyy"))) &
                " WHERE ID = " & tmp_NewID)

            ' New IDs are joined with ", ", and this string later goes straight into the IN list
            ' of PreiseMengeAnderung.
            SelectedIDs += If(SelectedIDs = "", "", ", ") & tmp_NewID
            c_vertrag.VERTRAG_KOPF_ANDERUNG(dtKopiere.Rows(0).Item("ID_VERTRAG"))
        Next

        ' rgPreis clears all three price inputs on each change, so at most the selected mode's
        ' field can be non-empty here.
        If ucnPreisProzentual.Value <> "" Or ucnPreisAbsolut.Value <> "" Or ucnPreisFixwert.Value <> "" Then
            bolChange = True
            PreiseMengeAnderung(SelectedIDs)
        End If
        bolChange = True
        Close()
    End Sub

    Private Sub uccWaggongattung_ValueChanged() Handles uccWaggongattung.ValueChanged
        ' Unchecking locks the transport field and clears it, so AutoGenerateBezeichnung falls
        ' back to the stored value.
        uchTransportmittel.ValueLock = Not uccWaggongattung.ValueChecked
        If Not uccWaggongattung.ValueChecked Then
            uchTransportmittel.Value = ""
            uchTransportmittel.ValueID = ""
            uchTransportmittel.ValueLong = ""
        End If
    End Sub

    Private Sub uccBahnhof_ValueChanged() Handles uccBahnhof.ValueChanged
        ' Same lock-and-clear pattern for the station inputs.
        uchBahnhof.ValueLock = Not uccBahnhof.ValueChecked
        If Not uccBahnhof.ValueChecked Then
            uchBahnhof.ValueID = ""
            uchBahnhof.Value = ""
            uchBahnhof.ValueLong = ""
        End If
    End Sub
    Private Sub uccDatumGultigBis_ValueChanged() Handles uccDatumGultigBis.ValueChanged
        ' Unchecking locks the date input and empties it.
        ucdDatumGultigBis.ValueLock = Not uccDatumGultigBis.ValueChecked
        If Not uccDatumGultigBis.ValueChecked Then
            ucdDatumGultigBis.Value = ""
        End If
    End Sub

    Private Sub uccKm_ValueChanged() Handles uccKm.ValueChanged
        ' Both km inputs follow the checkbox. The label check below runs again after clearing, so
        ' the bold hint matches the new empty state.
        ucnKmVon.ValueLock = Not uccKm.ValueChecked
        ucnKmBis.ValueLock = Not uccKm.ValueChecked
        If Not uccKm.ValueChecked Then
            ucnKmVon.Value = ""
        End If
        If Not uccKm.ValueChecked Then
            ucnKmBis.Value = ""
        End If
        ' The KM_BIS label is bold while that input is required and still empty, and regular
        ' otherwise. The two km handlers below repeat this check.
        If ucnKmBis.ValueRequired And ucnKmBis.Value = "" Then
            lcKmBis.Font = New Font(lcKmBis.Font.FontFamily, lcKmBis.Font.Size, FontStyle.Bold)
        Else
            lcKmBis.Font = New Font(lcKmBis.Font.FontFamily, lcKmBis.Font.Size, FontStyle.Regular)
        End If
    End Sub

    Private Sub ucnKmBis_ValueChanged() Handles ucnKmBis.ValueChanged
        If ucnKmBis.ValueRequired And ucnKmBis.Value = "" Then
            lcKmBis.Font = New Font(lcKmBis.Font.FontFamily, lcKmBis.Font.Size, FontStyle.Bold)
        Else
            lcKmBis.Font = New Font(lcKmBis.Font.FontFamily, lcKmBis.Font.Size, FontStyle.Regular)
        End If
    End Sub

    Private Sub ucnKmVon_ValueChanged() Handles ucnKmVon.ValueChanged
        If ucnKmBis.ValueRequired And ucnKmBis.Value = "" Then
            lcKmBis.Font = New Font(lcKmBis.Font.FontFamily, lcKmBis.Font.Size, FontStyle.Bold)
        Else
            lcKmBis.Font = New Font(lcKmBis.Font.FontFamily, lcKmBis.Font.Size, FontStyle.Regular)
        End If
    End Sub

    Private Sub rgPreis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgPreis.SelectedIndexChanged
        ' Only the input that matches the selected mode (0 percentage, 1 absolute, 2 fixed) is
        ' unlocked.
        ucnPreisProzentual.ValueLock = Not rgPreis.SelectedIndex = 0
        ucnPreisAbsolut.ValueLock = Not rgPreis.SelectedIndex = 1
        ucnPreisFixwert.ValueLock = Not rgPreis.SelectedIndex = 2
        ucnPreisProzentual.Value = ""
        ucnPreisAbsolut.Value = ""
        ucnPreisFixwert.Value = ""
    End Sub


    ''' <summary>
    ''' Builds one UPDATE over every ID in pSelectedIDs. The mode comes from rgPreis and the value
    ''' from the matching input.
    ''' </summary>
    Private Sub PreiseMengeAnderung(pSelectedIDs As String)
        Dim strSQL As String = "UPDATE VERTRAG_PREIS_BAHN SET PREIS = "
        Dim tmp_dec_PreisKorrekturProzent As Decimal
        Dim tmp_dec_PreisKorrekturAbsolut As Decimal
        Dim tmp_dec_PreisKorrekturFixwert As Decimal
        Select Case rgPreis.SelectedIndex
            Case 0
                tmp_dec_PreisKorrekturProzent = c_format.to_decimal(ucnPreisProzentual.Value)
                ' Percentage: 10 gives a factor of 0.1, so PREIS 200 becomes 200 + 200 * 0.1 =
                ' 220. The result is clamped to ±99999999.99.
                strSQL += " (CASE" &
                        " WHEN PREIS + PREIS * (" & (tmp_dec_PreisKorrekturProzent / 100) & ") > 99999999.99 THEN 99999999.99" &
                        " WHEN PREIS + PREIS * (" & (tmp_dec_PreisKorrekturProzent / 100) & ") < -99999999.99 THEN -99999999.99" &
                        " ELSE PREIS + PREIS * " & (tmp_dec_PreisKorrekturProzent / 100) & " END)"
            Case 1
                tmp_dec_PreisKorrekturAbsolut = c_format.to_decimal(ucnPreisAbsolut.Value)
                ' Absolute: the amount is added to PREIS, with the same clamp.
                strSQL += " (CASE" &
                        " WHEN PREIS + " & tmp_dec_PreisKorrekturAbsolut & " > 99999999.99 THEN 99999999.99" &
                        " WHEN PREIS + " & tmp_dec_PreisKorrekturAbsolut & " < -99999999.99 THEN -99999999.99" &
                        " ELSE PREIS + " & tmp_dec_PreisKorrekturAbsolut & " END)"
            Case 2
                tmp_dec_PreisKorrekturFixwert = c_format.to_decimal(ucnPreisFixwert.Value)
                ' Fixed value: PREIS is set directly, without a clamp.
                strSQL &= tmp_dec_PreisKorrekturFixwert
        End Select
        ' This runs before the WHERE clause is added, so it changes only decimal commas in the
        ' numbers and leaves the commas in the ID list alone.
        strSQL = strSQL.Replace(",", ".")
        strSQL += " WHERE ID IN (" & pSelectedIDs & ")"

        C_Data.ExecuteSQL(strSQL)
        ' Passed as a subquery string that selects the contract IDs of the updated rows, not as a
        ' single ID.
        c_vertrag.VERTRAG_KOPF_ANDERUNG("SELECT ID_VERTRAG FROM  VERTRAG_PREIS_BAHN WHERE ID IN (" & pSelectedIDs & ")")

    End Sub

    ''' <summary>
    ''' Returns an empty string unless a transport, km-from or km-to input is filled. The copy
    ''' handler then stores BEZEICHNUNG as NULL.
    ''' </summary>
    Private Function AutoGenerateBezeichnung(ID As Integer) As String
        Dim str_Bezeichnung As String = ""
        Dim tmp_Transportmittel As String = ""
        Dim tmp_Von As String = ""
        Dim tmp_Bis As String = ""
        Dim dtBezeichnung As DataTable


        ' ID is numeric, so "0" & 5 becomes id=05, which SQL reads as 5.
        dtBezeichnung = C_Data.Table("  select  T_TRANSPORTMITTEL.KURZ T_TRANSPORTMITTEL_KURZ , VERTRAG_PREIS_BAHN.KM_VON, VERTRAG_PREIS_BAHN.KM_BIS " &
                                    " from VERTRAG_PREIS_BAHN left join T_TRANSPORTMITTEL on T_TRANSPORTMITTEL.ID = VERTRAG_PREIS_BAHN.ID_T_TRANSPORTMITTEL" &
                                    " where VERTRAG_PREIS_BAHN.id=0" & ID)
        If dtBezeichnung.Rows.Count > 0 Then
            tmp_Transportmittel = dtBezeichnung.Rows(0).Item("T_TRANSPORTMITTEL_KURZ").ToString
            tmp_Bis = dtBezeichnung.Rows(0).Item("KM_BIS").ToString
            tmp_Von = dtBezeichnung.Rows(0).Item("KM_VON").ToString

        End If
        dtBezeichnung = Nothing

        ' Stored values are used only where the matching checkbox is unchecked. Checked inputs
        ' override them, even when they are empty.
        If uchTransportmittel.ValueID <> "" Or ucnKmVon.Value <> "" Or ucnKmBis.Value <> "" Then
            If uccWaggongattung.ValueChecked Then
                tmp_Transportmittel = uchTransportmittel.Value
            End If
            If uccKm.ValueChecked Then
                tmp_Bis = ucnKmBis.Value
            End If
            If uccKm.ValueChecked Then
                tmp_Von = ucnKmVon.Value
            End If
            str_Bezeichnung += tmp_Transportmittel
            ' Example: transport "K", from 10, to 50 gives "K/10Km - 50Km". If km-from is empty,
            ' it gives "K/50Km". If only km-to is set, it gives "50Km".
            str_Bezeichnung += If(tmp_Von = "", "", If(str_Bezeichnung = "", "", "/") & tmp_Von & "Km")
            str_Bezeichnung += If(tmp_Bis = "", "", If(str_Bezeichnung = "", "", If(tmp_Von = "", "/", " - ")) & tmp_Bis & "Km")
            ' The name is cut to at most 160 characters.
            str_Bezeichnung = Strings.Left(str_Bezeichnung, 160)
        End If
        Return str_Bezeichnung
    End Function

End Class
