' Shows a modal dialog where a user distributes a down-payment amount across selected grid rows of
' an invoice, and writes that amount back as negative deduction positions in RECH_WAREN. Run loads
' the header data and any existing deduction total, then opens the dialog. The OK handler
' validates the input, replaces every existing deduction position of the invoice, and renumbers
' the positions. The invoice id is shared between the two through IdRechKopf, and the result
' through bolRun, which only the OK handler sets to True while the dialog is open.
Partial Public Class F_Abschlagszahlung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(pIdRechKopf As Integer, pReadOnly As Boolean, pAddCaption As String) As Boolean
        IdRechKopf = pIdRechKopf

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        ' A non-empty pAddCaption is appended to the caption after five spaces.
        Me.Text = ColString("1977") & IIf(pAddCaption = "", "", "     " & pAddCaption)

        Dim dt As DataTable = DorlaVex.C_Data.Table(" SELECT ISNULL(T_KAT_ADRESS.BEZEICHNUNG_RECH,T_KAT_ADRESS.LANG) AS LANG, T_KAT_ADRESS.TYP " & _
            " FROM RECH_KOPF " & _
                                             " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " & _
                                             " WHERE RECH_KOPF.ID= 0" & IdRechKopf)

        ' Reads only the first row, so the header row for IdRechKopf is expected to exist.
        Me.gcVermarktung.Text = dt.Rows(0).Item("LANG").ToString
        AdrKatTyp = dt.Rows(0).Item("TYP").ToString

        dt = Nothing

        bbiOK.Caption = ColString("142")
        ucnPreis.ValueCaption = ColString("827")
        ucnAbschlagszahlung.ValueCaption = ColString("1977")


        RefreshGrid()

        ' The dialog opens when no extra caption is given or the grid has rows. With a caption and
        ' an empty grid, Run returns True without showing anything.
        If pAddCaption = "" OrElse gvMain.RowCount <> 0 Then
            If pAddCaption = "" Then
                bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Else
                bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                ' In the caption case this runs before NETTOPREIS is read below.
                C_Rech.MakeTaxes(IdRechKopf)

            End If

            Dim dt1 As DataTable = DorlaVex.C_Data.Table("SELECT NETTOPREIS FROM RECH_KOPF WHERE ID = " & IdRechKopf)
            ucnPreis.Value = CalbeTra.c_format.to_string(dt1.Rows(0).Item(0), "0.00")
            dt1 = Nothing

            ' Sums the price of this invoice's positions that carry a deduction link. The sum is
            ' DBNull when there are none.
            Dim dt2 As DataTable = DorlaVex.C_Data.Table("SELECT " & MidetorNGgen.C_Gen.GetColumn("RECH", 114, True, False) & " AS PREIS FROM " & MidetorNGgen.C_Gen.GetFrom("RECH", 114, "") & " WHERE ID_RECH_WAREN_ABSCHLAGSZAHLUNG IS NOT NULL AND RECH_WAREN.ID_RECH_KOPF = " & IdRechKopf)
            If IsDBNull(dt2.Rows(0).Item(0)) Then
                ucnAbschlagszahlung.Value = ""
            Else
                ' Stored deductions are negative, so the value is negated for display. It is then
                ' added back to the net price: net 900 with existing deductions of -100 shows 100
                ' here and 1000 as the price.
                ucnAbschlagszahlung.Value = CalbeTra.c_format.to_string((-1 * dt2.Rows(0).Item(0)), "0.00")
                ucnPreis.Value = CalbeTra.c_format.to_string(CDbl(IIf(ucnPreis.Value = "", 0, ucnPreis.Value)) + CDbl(ucnAbschlagszahlung.Value), "0.00")
            End If
            dt2 = Nothing


            LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})

            bbiOK.Enabled = Not pReadOnly
            bolRun = False
            ' Blocks until the form closes. Only the OK handler sets bolRun to True, so closing
            ' any other way makes Run return False.
            ShowDialog()
        Else
            bolRun = True
        End If
        Return bolRun
    End Function


    Private Sub bbiAuswahl_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOK.ItemClick
        ' Commits a pending checkbox edit so the AUSWAHL values read below are current.
        gvMain.CloseEditor()

        ' Either both an amount and at least one selected row must be given, or neither. Exactly
        ' one of them triggers the error below.
        Dim bolFehl As Boolean = False
        If ucnAbschlagszahlung.Value = "" Then
            bolFehl = True
            For i As Integer = 0 To gvMain.RowCount - 1
                If CBool(gvMain.GetRowCellValue(i, "AUSWAHL")) Then
                    bolFehl = False
                End If
            Next
        Else
            For i As Integer = 0 To gvMain.RowCount - 1
                If CBool(gvMain.GetRowCellValue(i, "AUSWAHL")) Then
                    bolFehl = True
                End If
            Next
        End If
        If Not bolFehl Then
            LanviVo.C_MssgBox.Meldung("FE-GL-36", 16, "", "")
            Me.ucnAbschlagszahlung.Focus()
            Exit Sub
        End If

        If ucnAbschlagszahlung.Value = "" Then
            ' An empty amount removes all deduction positions of the invoice.
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM RECH_WAREN WHERE ID_RECH_KOPF = " & IdRechKopf & " AND ID_RECH_WAREN_ABSCHLAGSZAHLUNG IS NOT NULL")
        Else
            'Betrag auf (legitime) Positionen verteilen

            Dim i As Integer = 0
            Dim decGesam As Decimal = 0
            For row As Integer = 0 To gvMain.RowCount - 1
                If CBool(gvMain.GetRowCellValue(row, "AUSWAHL")) Then
                    decGesam += gvMain.GetRowCellValue(row, "PREIS")
                    i += 1
                End If
            Next

            ' The selected rows together must be able to absorb the whole amount.
            If decGesam < CDec(ucnAbschlagszahlung.Value) Then
                LanviVo.C_MssgBox.Meldung("FE-RE-19" & "{" & CalbeTra.c_format.to_string(decGesam, "0.00") & "}{" & CalbeTra.c_format.to_string(CDec(ucnAbschlagszahlung.Value), "0.00") & "}", 16, "", "")
                Me.ucnAbschlagszahlung.Focus()
                Exit Sub
            End If
            ' While this option is 0, the amount may not exceed the invoice price shown in
            ' ucnPreis.
            If LanviVo.C_Optionen.GetNumber("ABSCHLAGS_UNBEGRENZTE") = 0 Then
                If CType(If(ucnPreis.Value = "", 0, ucnPreis.Value), Decimal) < CDec(ucnAbschlagszahlung.Value) Then
                    LanviVo.C_MssgBox.Meldung("FE-RE-20" & "{" & CalbeTra.c_format.to_string(If(ucnPreis.Value = "", 0, ucnPreis.Value), "0.00") & "}{" & CalbeTra.c_format.to_string(CDec(ucnAbschlagszahlung.Value), "0.00") & "}", 16, "", "")
                    Me.ucnAbschlagszahlung.Focus()
                    Exit Sub
                End If
            End If
            Dim strRechWaren As String = ""
            Dim dtTemp As DataTable = DorlaVex.C_Data.Table("SELECT TOP 0 * FROM RECH_WAREN")
            Dim strColumn As String
            For col As Integer = 0 To dtTemp.Columns.Count - 1
                strColumn = dtTemp.Columns(col).ColumnName
                ' These columns are excluded because the INSERT below sets ID_RECH_KOPF,
                ' ID_RECH_WAREN_ABSCHLAGSZAHLUNG and PREIS_EINH itself, ID comes from the insert,
                ' and ORDNUNG is renumbered at the end.
                If strColumn <> "ID" AndAlso strColumn <> "ID_RECH_KOPF" AndAlso strColumn <> "ID_RECH_WAREN_ABSCHLAGSZAHLUNG" AndAlso strColumn <> "ORDNUNG" AndAlso strColumn <> "PREIS_EINH" Then
                    strRechWaren &= "," & dtTemp.Columns(col).ColumnName
                End If
            Next
            dtTemp = Nothing

            ' Old deductions are deleted before the new ones are written, so repeated OKs do not
            ' stack.
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM RECH_WAREN WHERE ID_RECH_KOPF = " & IdRechKopf & " AND ID_RECH_WAREN_ABSCHLAGSZAHLUNG IS NOT NULL")

            ' Indexed by grid row. bolHatAnteil marks a row that already has its share.
            Dim dblAbschlagProWare(gvMain.RowCount - 1) As Decimal
            Dim bolHatAnteil(gvMain.RowCount - 1) As Boolean
            Dim decRestAbschlag As Decimal = CType(Me.ucnAbschlagszahlung.Value, Decimal)

            ' Splits the amount evenly, but a row priced below the even share gets its full price
            ' and drops out. The share is then recomputed for the rest. Example: 100 over prices
            ' 10, 50 and 80 gives a share of 33.33, so row 10 takes 10. The remaining 90 over two
            ' rows gives 45 each.
            While True
                'Der Einsatz oder Weniger den wir auf jede Position aufteilen können
                Dim decAbschlagProWare As Decimal = CDec(CalbeTra.c_format.to_string(decRestAbschlag / i, "0.00"))
                Dim bolMind1 As Boolean = False
                'Erste DurchgAng:
                'jene die weniger wert sind als decAbschlagProWare  heben oder senken den decGesam und lassen somit decRestAbschlag  sinken
                For row As Integer = 0 To gvMain.RowCount - 1
                    If CBool(gvMain.GetRowCellValue(row, "AUSWAHL")) AndAlso Not bolHatAnteil(row) AndAlso gvMain.GetRowCellValue(row, "PREIS") < decAbschlagProWare Then
                        dblAbschlagProWare(row) = CType(gvMain.GetRowCellValue(row, "PREIS"), Decimal)
                        bolHatAnteil(row) = True
                        bolMind1 = True
                        decRestAbschlag -= dblAbschlagProWare(row)
                        i -= 1
                    End If
                Next
                ' When i reaches 0, every selected row was capped at its price and the loop ends.
                If i <> 0 Then
                    If bolMind1 = False Then
                        'Rest aufteilen
                        For row As Integer = 0 To gvMain.RowCount - 1
                            If CBool(gvMain.GetRowCellValue(row, "AUSWAHL")) AndAlso Not bolHatAnteil(row) Then
                                ' The last row takes the exact remainder: 100 over three rows
                                ' priced 50 gives 33.33, 33.33 and 33.34.
                                If i = 1 Then
                                    dblAbschlagProWare(row) = decRestAbschlag
                                    i = 0
                                    decRestAbschlag = 0
                                Else
                                    dblAbschlagProWare(row) = decAbschlagProWare
                                    i -= 1
                                    decRestAbschlag -= dblAbschlagProWare(row)
                                End If
                            End If
                        Next
                        Exit While
                    End If
                Else
                    Exit While
                End If

            End While
            Dim decAbschlag As Decimal
            Dim dt As DataTable
            For row As Integer = 0 To gvMain.RowCount - 1
                If CBool(gvMain.GetRowCellValue(row, "AUSWAHL")) Then
                    ' The grid row ID is used as an invoice header id. Each of its positions with
                    ' a non-zero combined price is a source for this row's share.
                    dt = DorlaVex.C_Data.Table("SELECT AZ.ID,ISNULL(AZ.PREIS,0)+ISNULL(RE.PREIS,0) AS PREIS" & mainSQL() & " WHERE AZ.ID_RECH_KOPF = " & gvMain.GetRowCellValue(row, "ID") & " AND ISNULL(AZ.PREIS,0) + ISNULL(RE.PREIS,0) <> 0")
                    ' Reuses i as a loop counter, since the distribution count is no longer
                    ' needed.
                    For i = 0 To dt.Rows.Count - 1
                        ' Each source position takes the smaller of its price and the share still
                        ' open for this row.
                        decAbschlag = IIf(dt.Rows(i).Item("PREIS") < dblAbschlagProWare(row), dt.Rows(i).Item("PREIS"), dblAbschlagProWare(row))
                        dblAbschlagProWare(row) -= decAbschlag
                        ' Copies the source position into this invoice with a negative unit price
                        ' and a link to the source position. The decimal comma is replaced by a
                        ' point for the SQL literal. OUTPUT returns the new id.
                        Dim dtIns As DataTable = DorlaVex.C_Data.Table("INSERT INTO RECH_WAREN (ID_RECH_KOPF,ID_RECH_WAREN_ABSCHLAGSZAHLUNG,PREIS_EINH" & strRechWaren & ") OUTPUT INSERTED.ID " & _
                            " SELECT " & IdRechKopf & ",ID," & (-1 * decAbschlag).ToString.Replace(",", ".") & strRechWaren & " FROM RECH_WAREN WHERE ID = " & dt.Rows(i).Item("ID"))
                        For j As Integer = 0 To dtIns.Rows.Count - 1
                            ' The procedure runs once for each inserted position, with the current
                            ' user and ACL.
                            DorlaVex.C_Data.ExecuteSQL("cust_midetor_RECH_WAREN_AFTER_UPDATE", New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("pID_RECH_WAREN", dtIns.Rows(j)(0)), DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User), DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)})
                        Next
                        dtIns = Nothing
                        ' Stops taking source positions once the row's share is used up.
                        If dblAbschlagProWare(row) = 0 Then
                            Exit For
                        End If
                    Next
                    dt = Nothing
                End If
            Next
        End If
        ' Renumbers ORDNUNG from 1 for all positions of the invoice in both branches. Positions
        ' without an order number are sorted by their ID.
        DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_WAREN SET ORDNUNG = A.NR FROM RECH_WAREN INNER JOIN (SELECT ID,ORDNUNG,ROW_NUMBER() OVER (ORDER BY ISNULL(ORDNUNG ,ID)) AS NR FROM RECH_WAREN WHERE ID_RECH_KOPF=" & IdRechKopf & ") A ON A.ID = RECH_WAREN.ID")

        Me.Close()
        ' Run still sees this value, because ShowDialog returns only after this handler finishes.
        bolRun = True
    End Sub
    Private Sub bbiClose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Closes without setting bolRun, so Run returns False.
        Me.Close()
    End Sub

End Class
