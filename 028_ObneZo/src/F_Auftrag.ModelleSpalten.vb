' Handles the order form's ribbon, grid, trackbar and price-list events. Most handlers read the
' shared state `IdAuftragKopf`, the per-tab ids (`IdAuftrag_Kalkul`, `IdAuftragAngebot`,
' `IdAuftragBestat`, `IdAuftragAbnahme`) and `bolReadOnly`. They branch on
' `xtcAuftrag.SelectedTabPage.Name` to decide which id to write and which of the four stage
' controls to reload or call. Changes go to the database through `C_Data` and `C_Layout`. The
' header is then flagged changed through `C_Auftrag.AUFTRAG_KOPF_ANDERUNG` or `bolChange`.
' Button-panel clicks are routed to the ribbon items, so both paths share the same handlers and
' read-only checks.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports LanviVo
Imports CalbeTra
Imports DorlaVex

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Does nothing without a header id, and shows FE-G1-25 and stops when read-only. Otherwise it
    ''' opens F_IZ_Ribb for "AUFTRAG_HDS". Only if that dialog returns True is the header marked
    ''' changed, the form refreshed and the optional HAB update offered.
    ''' </summary>
    Private Sub bbiHIZ_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHIZ.ItemClick
        If IdAuftragKopf = 0 Then Return
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.FE_Ok, "", "")
            Exit Sub
        End If
        Dim F As New F_IZ_Ribb()
        Dim rc As Boolean = F.RunMDI("AUFTRAG_HDS", IdAuftragKopf, False, "")
        If rc Then
            C_Auftrag.AUFTRAG_KOPF_ANDERUNG(IdAuftragKopf)

            If C_MssgBox.Meldung("SI-HE-19", ucMssgBoxTyp.SI_Yes_No, "", "") = MsgBoxResult.Yes Then
                Dim Cond As String = ""
                ' Existence check only, so TOP 1 is enough. It asks whether any HAB row of this
                ' header belongs to a HAB_KOPF_DEF that already has DATUM_ABGESCHLOSSEN set.
                Dim tblHabAbgeschlossen As DataTable = C_Data.Table("SELECT TOP 1 HAB.ID " _
                                                                   & "FROM HAB INNER JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB.ID_HAB_KOPF " _
                                                                   & "AND HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN IS NOT NULL " _
                                                                   & "WHERE HAB.ID_AUFTRAG_KOPF = " & IdAuftragKopf)
                If tblHabAbgeschlossen.Rows.Count <> 0 Then
                    ' When at least one such row exists, Cond limits the later update to HAB rows
                    ' whose definition has no closing date, and IN-AU-01 tells the user. Otherwise
                    ' Cond stays empty.
                    Cond = "HAB.ID IN (SELECT HAB.ID " _
                        & "FROM HAB INNER JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB.ID_HAB_KOPF " _
                        & "AND HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN IS NULL " _
                        & "WHERE HAB.ID_AUFTRAG_KOPF = " & IdAuftragKopf & ")"
                    C_MssgBox.Meldung("IN-AU-01", ucMssgBoxTyp.IN_Ok, "", "")
                Else
                    Cond = ""
                End If

                Dim cProc As String = "cust_midetor_AUFTRAG_HAB"
                ' The procedure receives 0 as HAB header, plus the order header, the current user
                ' and the ACL id. Its first cell, if present and not blank after trimming, is
                ' shown as an info message. The row and column checks keep an empty result from
                ' throwing.
                Dim param As Microsoft.Data.SqlClient.SqlParameter() = {C_Data.ParBindInt32("pID_HAB_KOPF", 0),
                                                     C_Data.ParBindInt32("pID_AUFTRAG_KOPF", IdAuftragKopf),
                                                     C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                     C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
                Dim tbl As DataTable = C_Data.Table(cProc, param)
                If tbl.Rows.Count > 0 AndAlso
                    tbl.Columns.Count > 0 AndAlso
                    tbl.Rows(0)(0).ToString.Trim <> "" Then
                    C_MssgBox.ucMssgBox(tbl.Rows(0)(0).ToString, ucMssgBoxTyp.IN_Ok, "", "")
                End If
                tbl = Nothing

                ' Runs after the procedure and receives Cond, so HAB rows under a closed
                ' definition are excluded whenever the check above found one.
                c_hab.UpdateHabRechdataFromAuftrag(IdAuftragKopf, Cond)
            End If

            ' These refreshes run whenever the dialog returned True, whether the user answered yes
            ' or no to the HAB prompt.
            RefreshKopf()
            RefreshHab()
            RefreshAuftragVermarktung()
            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Orders rows by LDNR and falls back to LDNR2 only when both LDNR values are equal. e.Handled
    ''' is set on every path that reaches a comparison, so the grid's default order is replaced for
    ''' the column. If an exception occurs, a message box appears and e.Result is left as it was.
    ''' </summary>
    Private Sub gvAbwicklungData_CustomColumnSort(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnSortEventArgs) Handles gvAbwicklungData.CustomColumnSort

        Try
            ' Werte des linken und rechten Rows vergleichen
            Dim value1 As String = e.RowObject1.row("LDNR").ToString
            Dim value2 As String = e.RowObject2.row("LDNR").ToString

            If value1 = value2 Then
                value1 = e.RowObject1.row("LDNR2").ToString
                value2 = e.RowObject2.row("LDNR2").ToString
            End If

            ' Versuchen, die Werte in Zahlen umzuwandeln
            Dim num1 As Integer = 0
            Dim num2 As Integer = 0

            ' The comparison is numeric only when both strings parse as Integer. For example, "9"
            ' against "10" gives 9 < 10 and Result -1, whereas a text comparison would put "10"
            ' first.
            If Integer.TryParse(value1, num1) AndAlso Integer.TryParse(value2, num2) Then
                ' Beide Werte sind numerisch, numerischen Vergleich durchführen
                e.Handled = True ' Standard-Sortierung unterdrücken
                If num1 = num2 Then
                    e.Result = 0
                Else
                    If num1 < num2 Then
                        e.Result = -1
                    Else
                        e.Result = 1
                    End If
                End If
            Else
                ' Mindestens einer der Werte ist nicht numerisch, alphanumerischen Vergleich durchführen
                e.Handled = True ' Standard-Sortierung unterdrücken
                ' Used when either value is not an integer, such as "12a". The comparison uses the
                ' Visual Basic string operators, so digits are compared character by character.
                If value1 = value2 Then
                    e.Result = 0
                ElseIf value1 < value2 Then
                    e.Result = -1
                Else
                    e.Result = 1
                End If
            End If
        Catch ex As Exception
            MsgBox("aaa")
        End Try


    End Sub

    Private Sub tbc_EditValueChanged(sender As Object, e As EventArgs) Handles tbc.EditValueChanged
        ' Snaps the value to a multiple of 10. The value is divided by 10, formatted with the "0"
        ' pattern to a whole number, converted back and multiplied by 10. A multiple of 10 maps to
        ' itself, so the reassignment inside this handler settles after one pass.
        tbc.Value = CDbl(c_format.to_string(tbc.Value / 10, "0")) * 10

        ' The label always shows the snapped value with a percent sign.
        lcPercent.Text = tbc.Value & "%"

    End Sub

    ''' <summary>
    ''' Status "1" resets progress to 0 and status "6" forces 100. Any other status keeps the
    ''' current value. Lock_tbc is called for every status.
    ''' </summary>
    Private Sub uchStatus_ValueChanged() Handles uchStatus.ValueChanged
        If uchStatus.Value = "1" Then
            tbc.Value = 0
        ElseIf uchStatus.Value = "6" Then ' Abgeschlossen
            tbc.Value = 100
        End If
        Lock_tbc()
    End Sub

    Private Sub tbc_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles tbc.EditValueChanging

    End Sub

    Private Sub beiKatPreise_EditValueChanged(sender As Object, e As EventArgs) Handles beiKatPreise.EditValueChanged
        ' Returns early while the form is not visible, so value changes in that state write
        ' nothing.
        If Not Visible Then Exit Sub

        Dim IdKatPreise As Integer = 0
        ' Only a MyList edit value yields an id. Any other value leaves 0, which the next
        ' statement stores as NULL.
        If TypeName(sender.editvalue) = "MyList" Then IdKatPreise = sender.editvalue.ID

        ' Applies to every AUFTRAG_KOPF_WAREN row of the header, before the tab and id checks
        ' below.
        C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN SET ID_T_KAT_PREISE = " & IIf(IdKatPreise = 0, "NULL", IdKatPreise) & " WHERE ID_AUFTRAG_KOPF = " & IdAuftragKopf)

        Dim IdAuftrag As Integer = 0
        ' The active tab selects which AUFTRAG_KOPF_WAREN row gets repriced. A tab not listed
        ' leaves 0, and the handler ends after the header update.
        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpKalkulation.Name
                IdAuftrag = IdAuftrag_Kalkul
            Case xtpAngebot.Name
                IdAuftrag = IdAuftragAngebot
            Case xtpBestatigung.Name
                IdAuftrag = IdAuftragBestat
            Case xtpAbnahme.Name
                IdAuftrag = IdAuftragAbnahme
        End Select

        If IdAuftrag = 0 Then Exit Sub
        If IdKatPreise = 0 Then Exit Sub

        ' The FROM clause is shared by the existence check and the update. It joins the positions
        ' of the same header and TYP, their catalog item, the item's price in the chosen list and
        ' the VAT rate. Both price and VAT are LEFT joins, so positions without them are still
        ' included.
        Dim From As String = " FROM AUFTRAG_KOPF_WAREN INNER JOIN AUFTRAG_WAREN ON AUFTRAG_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF AND AUFTRAG_WAREN.TYP = AUFTRAG_KOPF_WAREN.TYP " _
                 & "INNER JOIN WARENKATALOG ON WARENKATALOG.ID = AUFTRAG_WAREN.ID_WARENKATALOG_NUR_INFO " _
                 & "LEFT JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID AND WARENKATALOG_PREISE.ID_T_KAT_PREISE = " & IdKatPreise & " " _
                 & "LEFT JOIN T_MWST ON T_MWST.ID = AUFTRAG_WAREN.ID_T_MWST " _
                 & "WHERE AUFTRAG_KOPF_WAREN.ID = " & IdAuftrag

        ' Asks for confirmation only when at least one position exists. The chosen list's name is
        ' embedded in braces in the message key SI-AU-01.
        Dim dtAuftragWareIDs As DataTable = C_Data.Table("SELECT TOP 1 AUFTRAG_WAREN.ID" & From)

        If dtAuftragWareIDs.Rows.Count > 0 AndAlso
           C_MssgBox.Meldung("SI-AU-01{" & sender.editvalue.name & "}", ucMssgBoxTyp.SI_Yes_No, "", "") = MsgBoxResult.Yes Then
            ' For IST_NETTO = 1 items, the unit price is the list's net sale price. For other
            ' items, it is the gross price divided by (VAT percent + 100) / 100 and rounded to 2
            ' decimals. A missing VAT row counts as 0 percent. A missing list price yields NULL.
            C_Data.ExecuteSQL("UPDATE AUFTRAG_WAREN SET ID_T_KAT_PREISE = " & IdKatPreise & ",PREIS_EINH = (CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO ELSE ROUND(WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO/((ISNULL(T_MWST.PROZENT,0)+100)/100),2) END)" & From)
            ' Stamps the changed AUFTRAG_KOPF_WAREN row with the current user and change time.
            C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF_WAREN", "ID", IdAuftrag, {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                             {"DATUM_ANDERUNG", "GETDATE()"}})
            ' Reloads only the active tab's control, so it shows the new prices.
            Select Case xtcAuftrag.SelectedTabPage.Name
                Case xtpKalkulation.Name
                    ucKalkul.Run(bolReadOnly)
                Case xtpAngebot.Name
                    ucAngebot.Run(bolReadOnly)
                Case xtpBestatigung.Name
                    ucBestat.Run(bolReadOnly)
                Case xtpAbnahme.Name
                    ucAbnahme.Run(bolReadOnly)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Maps a button's Tag to a ribbon item's PerformClick, so the panel reuses the ribbon handlers
    ''' and their read-only checks. Unknown tags do nothing. For ART_MODEL_SPALTEN, the item is
    ''' chosen per tab, and all four items are wired to the same handler.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.ButtonEventArgs)
        Dim tBut As DevExpress.XtraEditors.ButtonPanel.IBaseButton = e.Button
        Select Case tBut.Properties.Tag
            Case "ART_POS"
                bbiArtPos.PerformClick()
            Case "ART_SPALTEN"
                bbiArtSpalten.PerformClick()
            Case "ART_MODELLE"
                bbiModelle.PerformClick()
            Case "ART_MODEL_SPALTEN"
                Select Case xtcAuftrag.SelectedTabPage.Name
                    Case xtpKalkulation.Name
                        bbiModel_Spalten_KALKUL.PerformClick()
                    Case xtpAngebot.Name
                        bbiModel_Spalten_ANGEBOT.PerformClick()
                    Case xtpBestatigung.Name
                        bbiModel_Spalten_BESTAT.PerformClick()
                    Case xtpAbnahme.Name
                        bbiModel_Spalten_ABNAHME.PerformClick()
                End Select
            Case "ZUS1TXTDEL"
                bbiZusTxt1Delete.PerformClick()
            Case "ZUS2TXTDEL"
                bbiZusTxt2Delete.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Opens F_Rech_Waren on the active tab's AUFTRAG_KOPF_WAREN id. Read-only mode does not block
    ''' it but is passed into the dialog. The tab's control is reloaded and the header marked
    ''' changed only when Run returns True. The dialog is disposed in every case.
    ''' </summary>
    Private Sub bbiArtPos_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiArtPos.ItemClick
        Dim FRW As New F_Rech_Waren()
        Dim bolPositionChanged As Boolean = False
        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpKalkulation.Name
                If FRW.Run("AUFTRAG_KOPF_WAREN", IdAuftrag_Kalkul, bolReadOnly, False, "") Then
                    bolPositionChanged = True
                    ucKalkul.Run(bolReadOnly)
                End If
            Case xtpAngebot.Name
                If FRW.Run("AUFTRAG_KOPF_WAREN", IdAuftragAngebot, bolReadOnly, False, "") Then
                    bolPositionChanged = True
                    ucAngebot.Run(bolReadOnly)
                End If
            Case xtpBestatigung.Name
                If FRW.Run("AUFTRAG_KOPF_WAREN", IdAuftragBestat, bolReadOnly, False, "") Then
                    bolPositionChanged = True
                    ucBestat.Run(bolReadOnly)
                End If
            Case xtpAbnahme.Name
                If FRW.Run("AUFTRAG_KOPF_WAREN", IdAuftragAbnahme, bolReadOnly, False, "") Then
                    bolPositionChanged = True
                    ucAbnahme.Run(bolReadOnly)
                End If
        End Select
        FRW.Dispose()

        If bolPositionChanged Then
            bolChange = True
            C_Auftrag.AUFTRAG_KOPF_ANDERUNG(IdAuftragKopf)
        End If
    End Sub

    ''' <summary>
    ''' Rejects read-only mode with FE-G1-25, otherwise delegates column editing to the active tab's
    ''' control. Tabs not listed do nothing.
    ''' </summary>
    Private Sub bbiArtSpalten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiArtSpalten.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.FE_Ok, "", "")
            Exit Sub
        End If

        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpKalkulation.Name
                Call ucKalkul.ArtSpalten()
            Case xtpAngebot.Name
                Call ucAngebot.ArtSpalten()
            Case xtpBestatigung.Name
                Call ucBestat.ArtSpalten()
            Case xtpAbnahme.Name
                Call ucAbnahme.ArtSpalten()
        End Select
    End Sub

    ''' <summary>
    ''' Same read-only guard as the column handler, then delegates model editing to the active tab's
    ''' control.
    ''' </summary>
    Private Sub bbiModelle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelle.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.FE_Ok, "", "")
            Exit Sub
        End If
        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpKalkulation.Name
                Call ucKalkul.Modelle()
            Case xtpAngebot.Name
                Call ucAngebot.Modelle()
            Case xtpBestatigung.Name
                Call ucBestat.Modelle()
            Case xtpAbnahme.Name
                Call ucAbnahme.Modelle()
        End Select
    End Sub

    ''' <summary>
    ''' One handler serves all four tab items. The control is still chosen by the selected tab, not
    ''' by which item was clicked, and the form is passed as owner.
    ''' </summary>
    Private Sub bbiModel_Spalten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModel_Spalten_KALKUL.ItemClick, bbiModel_Spalten_ANGEBOT.ItemClick, bbiModel_Spalten_BESTAT.ItemClick, bbiModel_Spalten_ABNAHME.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.FE_Ok, "", "")
            Exit Sub
        End If
        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpKalkulation.Name
                ucKalkul.Model_Spalten(Me)
            Case xtpAngebot.Name
                ucAngebot.Model_Spalten(Me)
            Case xtpBestatigung.Name
                ucBestat.Model_Spalten(Me)
            Case xtpAbnahme.Name
                ucAbnahme.Model_Spalten(Me)
        End Select
    End Sub

    ''' <summary>
    ''' In read-only mode the check item has already toggled on click. Toggling it back restores the
    ''' state without writing. Otherwise, checking stores the current user and time as "nicht
    ''' notig", and unchecking clears both fields to DBNull, alongside the usual change stamp.
    ''' </summary>
    Private Sub bciNicht_Notig_Kalkulation_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciNicht_Notig_Kalkulation.ItemClick
        If bolReadOnly Then
            bciNicht_Notig_Kalkulation.Checked = Not bciNicht_Notig_Kalkulation.Checked
            Exit Sub
        End If

        C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF_WAREN", "ID", IdAuftrag_Kalkul, {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                               {"DATUM_ANDERUNG", "GETDATE()"},
                                                                               {"ID_USERS_NICHT_NOTIG", IIf(bciNicht_Notig_Kalkulation.Checked, C_SharedData.ID_User, DBNull.Value)},
                                                                               {"DATUM_NICHT_NOTIG", IIf(bciNicht_Notig_Kalkulation.Checked, "GETDATE()", DBNull.Value)}})

    End Sub

    ''' <summary>
    ''' Same pattern as the Kalkulation toggle, applied to the Angebot row.
    ''' </summary>
    Private Sub bciNicht_Notig_Angebot_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciNicht_Notig_Angebot.ItemClick
        If bolReadOnly Then
            bciNicht_Notig_Angebot.Checked = Not bciNicht_Notig_Angebot.Checked
            Exit Sub
        End If

        C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF_WAREN", "ID", IdAuftragAngebot, {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                               {"DATUM_ANDERUNG", "GETDATE()"},
                                                                               {"ID_USERS_NICHT_NOTIG", IIf(bciNicht_Notig_Angebot.Checked, C_SharedData.ID_User, DBNull.Value)},
                                                                               {"DATUM_NICHT_NOTIG", IIf(bciNicht_Notig_Angebot.Checked, "GETDATE()", DBNull.Value)}})
    End Sub

    ''' <summary>
    ''' Same pattern as the Kalkulation toggle, applied to the Bestatigung row.
    ''' </summary>
    Private Sub bciNicht_Notig_Bestatigung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciNicht_Notig_Bestatigung.ItemClick
        If bolReadOnly Then
            bciNicht_Notig_Bestatigung.Checked = Not bciNicht_Notig_Bestatigung.Checked
            Exit Sub
        End If

        C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF_WAREN", "ID", IdAuftragBestat, {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                              {"DATUM_ANDERUNG", "GETDATE()"},
                                                                              {"ID_USERS_NICHT_NOTIG", IIf(bciNicht_Notig_Bestatigung.Checked, C_SharedData.ID_User, DBNull.Value)},
                                                                              {"DATUM_NICHT_NOTIG", IIf(bciNicht_Notig_Bestatigung.Checked, "GETDATE()", DBNull.Value)}})
    End Sub

    ''' <summary>
    ''' Same pattern as the Kalkulation toggle, applied to the Abnahme row.
    ''' </summary>
    Private Sub bciNicht_Notig_Abnahme_ItemClick(sender As Object, e As ItemClickEventArgs)
        If bolReadOnly Then
            bciNicht_Notig_Abnahme.Checked = Not bciNicht_Notig_Abnahme.Checked
            Exit Sub
        End If

        C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF_WAREN", "ID", IdAuftragAbnahme, {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                               {"DATUM_ANDERUNG", "GETDATE()"},
                                                                               {"ID_USERS_NICHT_NOTIG", IIf(bciNicht_Notig_Abnahme.Checked, C_SharedData.ID_User, DBNull.Value)},
                                                                               {"DATUM_NICHT_NOTIG", IIf(bciNicht_Notig_Abnahme.Checked, "GETDATE()", DBNull.Value)}})
    End Sub

End Class
