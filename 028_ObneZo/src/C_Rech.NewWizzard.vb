' Runs a step-by-step wizard that creates a new invoice header (RECH_KOPF) and fills it through a
' chain of dialogs. It returns True when an invoice survives the wizard. The invoice type is
' looked up from the eighth character of pTyp onward. With an order ID, the invoice is filled from
' that order and goes through five fixed steps. Without one, the user picks a variant, and the
' variant sets the number of steps and which of the numbered steps show a dialog. Each step sets
' an advance value: 1, 2 or 3 moves to a later step, 0 deletes the invoice at once, and 99 asks
' before deleting. The loop ends when the last step finishes or a deletion succeeds. Tax
' calculation then runs on any invoice that remains.
Partial Public Class C_Rech

    ''' <summary>
    ''' pIdRechKopf is ByRef: it receives the new invoice ID and is set to 0 when the wizard deletes
    ''' the invoice. The return value is True exactly when that ID is non-zero.
    ''' </summary>
    Public Shared Function NewWizzard(ByRef pFormBYRef As DevExpress.XtraBars.Ribbon.RibbonForm, ByRef pIdRechKopf As Integer, ByVal pTyp As String, ByVal pIdAuftragKopf As Integer) As Boolean

        Dim tF_RechWaren As F_Rech_Waren
        Dim tF_RechWarenAuftrag As F_Rech_Waren_Auftrag
        Dim tIdTKatAdress As Integer
        Dim tTableAdr As DataTable
        Dim tTableKopf As DataTable
        Dim tOK As Boolean
        Dim tSchritt As Integer
        Dim tAnzahlSchritt As Integer
        Dim tIsHolz As Boolean
        Dim tSchr As Integer
        Dim tReturnvalue As Integer
        Dim tTyp As Integer
        Dim tRetStart As Integer

        'Get ID_TKatAdress
        tTableAdr = DorlaVex.C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE TYP='" & Mid(pTyp, 8) & "'")
        ' If no address category matches the type suffix, the function returns False before any
        ' invoice row is inserted.
        If tTableAdr.Rows.Count = 0 Then
            tIdTKatAdress = 0
        Else
            tIdTKatAdress = tTableAdr.Rows(0)!ID
        End If
        tTableAdr = Nothing

        If tIdTKatAdress = 0 Then Return False

        tIsHolz = False
        tTyp = 0
        tSchr = 0
        tSchritt = 1

        ' A non-zero order ID takes the fixed five-step path. Otherwise the user chooses an
        ' invoice variant.
        If pIdAuftragKopf <> 0 Then
            Dim tArList As ArrayList

            tF_RechWarenAuftrag = New F_Rech_Waren_Auftrag
            ' If the order yields no items, no invoice is created and the loop never runs. The
            ' result then depends only on the pIdRechKopf value passed in.
            tArList = tF_RechWarenAuftrag.Run(0, pIdAuftragKopf)
            If tArList.Count <> 0 Then

                ' The stored procedure inserts the header and returns the new ID in the first cell
                ' of its result. Order items and both standard additional texts are attached
                ' before any dialog opens.
                pIdRechKopf = DorlaVex.C_Data.Table("wfp_RECH_KOPF_INS", New Microsoft.Data.SqlClient.SqlParameter() {
                                       DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
                                       DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User),
                                       DorlaVex.C_Data.ParBindInt32("ID_T_KAT_ADRESS", tIdTKatAdress)
                                   }).Rows(0).Item(0)
                AuftragToWaren(tArList, pIdRechKopf)
                SetZusTextStandard(pIdRechKopf, tIdTKatAdress, 1)
                SetZusTextStandard(pIdRechKopf, tIdTKatAdress, 2)

                Do

                    ' tSchr is reset to 1 on every pass, so a step advances by one unless it sets
                    ' 0 (cancel) or 99 (ask, then delete).
                    tSchr = 1

                    Select Case tSchritt
                        Case 1 'Select Adresse
                            tTableKopf = DorlaVex.C_Data.Table("SELECT ID_ADR_RECHNUNG, ID_ADR_AUFTRAGGEBER FROM AUFTRAG_KOPF WHERE ID = " & pIdAuftragKopf)
                            ' If the order has a billing address, it is written directly and step
                            ' 1 shows no dialog. Otherwise the ordering party's address is written
                            ' as a default, and the address dialog lets the user confirm or change
                            ' it.
                            If tTableKopf.Rows.Count > 0 AndAlso Not IsDBNull(tTableKopf.Rows(0)!ID_ADR_RECHNUNG) Then
                                DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_ADR_KU = " & tTableKopf.Rows(0)!ID_ADR_RECHNUNG & " WHERE ID = " & pIdRechKopf)
                            Else
                                If Not IsDBNull(tTableKopf.Rows(0)!ID_ADR_AUFTRAGGEBER) Then
                                    DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_ADR_KU = " & tTableKopf.Rows(0)!ID_ADR_AUFTRAGGEBER & " WHERE ID = " & pIdRechKopf)
                                End If
                                tOK = AuswahlAdr(False, pIdRechKopf, "", Mid(pTyp, 8), "Schritt 1 von 5")
                                If Not tOK Then tSchr = 0
                            End If
                            tTableKopf = Nothing
                        Case 2 'Kopf
                            tOK = ShowKopf(pIdRechKopf, "Schritt 2 von 5")
                            If Not tOK Then tSchr = 0
                        Case 3 'Waren
                            tF_RechWaren = New F_Rech_Waren
                            tOK = tF_RechWaren.Run("RECH_KOPF", pIdRechKopf, False, False, "Schritt 3 von 5")
                            If Not tOK Then tSchr = 99
                        Case 4 'Artikel
                            tOK = ArtikelSpalte(pIdRechKopf, Mid(pTyp, 8), "Schritt 4 von 5")
                            If Not tOK Then tSchr = 99
                        Case 5 'Abschlagszahlung
                            tOK = F_Abschlagszahlung.Run(pIdRechKopf, False, "Schritt 5 von 5")
                            If Not tOK Then tSchr = 99
                            ' Exit Do runs only when this last step succeeds, so a cancel
                            ' reaches the delete handling.
                            If tOK Then Exit Do
                    End Select

                    ' Cancelling at step 1 or 2 (tSchr = 0) deletes without asking. From step 3
                    ' on, the user is asked first. Answering anything but Yes repeats the same
                    ' step, because tSchritt has not changed yet.
                    If tSchr = 0 OrElse tSchr = 99 Then
                        If tSchr <> 0 Then
                            If LanviVo.C_MssgBox.Meldung("SI-RE-02{}", LanviVo.ucMssgBoxTyp.ucOkNo, "", "") <> MsgBoxResult.Yes Then
                                Continue Do
                            End If
                        End If
                        ' If the delete fails, the loop repeats the current step so the invoice is
                        ' never left half-finished without a decision.
                        If delete(pFormBYRef, pIdRechKopf, False) Then
                            pIdRechKopf = 0
                            Exit Do
                        Else
                            Continue Do
                        End If
                    End If

                    ' tSchritt changes only here, after a successful step, so cancelled or retried
                    ' steps keep their number.
                    tSchritt += tSchr

                Loop

            End If

        Else

            'Typ of Rechnung
            tTyp = F_NewRech.Run(tIsHolz)
            ' Each variant sets the total shown in the "Schritt n von m" labels. That total must
            ' equal the number of steps that increment tReturnvalue for that variant. For example,
            ' variant 0 starts at step 7: step 7 shows 1 of 2, step 9 shows 2 of 2, and step 10
            ' ends the loop.
            Select Case tTyp
                Case 0 '"Holz"
                    tSchritt = 7
                    tAnzahlSchritt = 2
                Case 1 '"Holz -Kredit"
                    tAnzahlSchritt = 6
                Case 2 '"Holz -Kredi Korr."
                    tAnzahlSchritt = 6
                Case 3 '"Holz -Vergütung"
                    tAnzahlSchritt = 8
                Case 4 '"Holz -Abschlagszahlung"
                    tAnzahlSchritt = 4
                Case 5 '"BF"
                    tAnzahlSchritt = 6
                Case Else
                    ' Any other result from the variant dialog leaves the function with its
                    ' default result of False, before an invoice row is created.
                    Exit Function
            End Select

            ' tReturnvalue counts the dialogs actually shown, for the step label. tSchritt counts
            ' internal step numbers 1 to 10, many of which are skipped for a given variant.
            tReturnvalue = 0

            pIdRechKopf = DorlaVex.C_Data.Table("wfp_RECH_KOPF_INS", New Microsoft.Data.SqlClient.SqlParameter() {
                               DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
                               DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User),
                               DorlaVex.C_Data.ParBindInt32("ID_T_KAT_ADRESS", tIdTKatAdress)
                            }).Rows(0).Item(0)

            ' The down-payment variant is flagged as a down payment and as net when the header is
            ' created, before any step runs.
            If tTyp = 4 Then DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET IST_ABSCHLAGSZAHLUNG =1,IST_NETTO=1 WHERE ID = " & pIdRechKopf)

            Do

                tSchr = 1
                ' tRetStart records the label counter before this step. On cancel the counter is
                ' restored, so a repeated step shows the same number again.
                tRetStart = tReturnvalue

                Select Case tSchritt
                    Case 1 'Select Titel, Rechungsdaten Vertrag, Adresse
                        tReturnvalue += 1
                        ' In this branch the address comes from the order's billing address if one
                        ' exists. Otherwise the address dialog filtered to RECH_HDS is shown.
                        ' Either way, tReturnvalue has already counted this step.
                        If tIsHolz Then
                            Dim tAddr As Boolean
                            tAddr = False
                            If pIdAuftragKopf <> 0 Then
                                tTableKopf = DorlaVex.C_Data.Table("SELECT ID_ADR_RECHNUNG FROM AUFTRAG_KOPF WHERE ID = " & pIdAuftragKopf)
                                If tTableKopf.Rows.Count > 0 AndAlso Not IsDBNull(tTableKopf.Rows(0).Item(0)) Then
                                    DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_ADR_KU = " & tTableKopf.Rows(0).Item(0) & " WHERE ID = " & pIdRechKopf)
                                    tAddr = True
                                End If
                                tTableKopf = Nothing
                            End If
                            If Not tAddr Then
                                tOK = AuswahlAdr(False, pIdRechKopf, "RECH_HDS", Mid(pTyp, 8), "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                                If Not tOK Then tSchr = 0
                            End If
                        Else
                            tOK = ShowHolz(pFormBYRef, pIdRechKopf, "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                            If tOK Then

                                Dim tHDTable As DataTable
                                Dim ts As Integer
                                ' After the wood dialog, the query collects the distinct non-null
                                ' addresses from the HAB data linked to this invoice and its
                                ' address category.
                                tHDTable = DorlaVex.C_Data.Table("SELECT HAB_RECH_DATA.ID_ADR FROM RECH_KOPF " &
                                           "INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID " &
                                           "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_ADR IS NOT NULL " &
                                           "WHERE RECH_KOPF.ID = " & pIdRechKopf & " " &
                                           "GROUP BY HAB_RECH_DATA.ID_ADR")

                                ' Exactly one distinct address is applied directly, and tSchr = 2
                                ' skips step 2. With several, the user picks from a
                                ' comma-separated ID list, for example "12,40". With none, or a
                                ' cancelled choice, tSchr stays 1 and step 2 asks for the address.
                                If tHDTable.Rows.Count = 1 Then
                                    DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_ADR_KU = " & tHDTable.Rows(0).Item("ID_ADR") & " WHERE ID = " & pIdRechKopf)
                                    tSchr = 2
                                ElseIf tHDTable.Rows.Count > 1 Then
                                    Dim tADR_List As String
                                    tADR_List = ""
                                    For ts = 0 To tHDTable.Rows.Count - 1
                                        tADR_List = tADR_List & IIf(tADR_List = "", "", ",") & tHDTable.Rows(ts).Item("ID_ADR").ToString
                                    Next
                                    If AuswahlAdr(False, pIdRechKopf, "", Mid(pTyp, 8), "Schritt " & tReturnvalue & " von " & tAnzahlSchritt, tADR_List) Then
                                        tSchr = 2
                                    End If
                                End If
                                tHDTable = Nothing

                                If tSchr = 2 Then
                                    Dim tTableRech As DataTable
                                    Dim tIDVerm As Integer
                                    Dim tTableKleinVerm As DataTable
                                    tIDVerm = 0
                                    tTableRech = DorlaVex.C_Data.Table("SELECT ID_ADR_KU,ID_KLEINKUNDE_VERM FROM RECH_KOPF WHERE ID = " & pIdRechKopf)
                                    ' Prefixing "0" turns an empty or null value into "0" and
                                    ' therefore 0. For example, 17 becomes "017" and then 17.
                                    tIDVerm = "0" & tTableRech.Rows(0)!ID_KLEINKUNDE_VERM.ToString
                                    tTableRech = Nothing
                                    tTableKleinVerm = DorlaVex.C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE IST_KLEINMENGEN = 1 AND ID IN (SELECT ID_ADR_KU FROM RECH_KOPF WHERE ID = " & pIdRechKopf & ")")
                                    ' The small-quantity dialog appears only when the chosen
                                    ' customer address is marked IST_KLEINMENGEN. A cancel there
                                    ' sets 99 and skips the contract lookup below.
                                    If tTableKleinVerm.Rows.Count = 1 Then
                                        Dim tF_KleinKunde_Auswahl As F_KleinKunde_Auswahl
                                        tF_KleinKunde_Auswahl = New F_KleinKunde_Auswahl
                                        If tF_KleinKunde_Auswahl.Run(False, tIDVerm, tTableKleinVerm.Rows(0)!KURZBEZEICHNUNG, "Schritt " & tReturnvalue & " von " & tAnzahlSchritt, LanviVo.C_SharedData.ID_ACL) Then
                                            DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_KLEINKUNDE_VERM = " & IIf(tIDVerm = 0, "NULL", tIDVerm) & " WHERE RECH_KOPF.ID =0" & pIdRechKopf)
                                        Else
                                            tSchr = 99
                                        End If
                                    End If
                                    tTableKleinVerm = Nothing
                                End If

                                If tSchr = 2 Then
                                    Dim tTableVert As DataTable
                                    tTableVert = DorlaVex.C_Data.Table("SELECT HAB_RECH_DATA.ID_VERTRAG_KOPF FROM RECH_KOPF " &
                                                 "INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID " &
                                                 "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL " &
                                                 "WHERE RECH_KOPF.ID = " & pIdRechKopf & " " &
                                                 "GROUP BY HAB_RECH_DATA.ID_VERTRAG_KOPF")
                                    ' A single distinct contract is assigned together with its
                                    ' prices, and tSchr = 3 skips both step 2 and step 3. Zero or
                                    ' several contracts leave tSchr at 2, so step 3 asks for the
                                    ' contract.
                                    If tTableVert.Rows.Count = 1 Then
                                        DorlaVex.C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_VERTRAG_KOPF = " & tTableVert.Rows(0).Item("ID_VERTRAG_KOPF") & " WHERE ID = " & pIdRechKopf)
                                        SetVertragPreise(pFormBYRef, pIdRechKopf, True, False)
                                        tSchr = 3
                                    End If
                                    tTableVert = Nothing
                                End If
                            Else
                                tSchr = 99
                            End If
                        End If
                    Case 2 'Vertrag
                        If tIsHolz Then
                            ' The down-payment variant (4) skips the contract step without
                            ' counting it. Variant 2 opens the contract dialog with True as its
                            ' third argument, and the other variants pass False.
                            Select Case tTyp
                                Case 4
                                    'Abschlagszahlung
                                Case 2 'Kredit Korrektur

                                    tReturnvalue += 1
                                    tOK = AuswahlVertrag(pFormBYRef, pIdRechKopf, True, "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                                    If Not tOK Then
                                        tSchr = 99
                                    End If

                                Case Else
                                    tReturnvalue += 1
                                    tOK = AuswahlVertrag(pFormBYRef, pIdRechKopf, False, "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                                    If Not tOK Then
                                        tSchr = 99
                                    End If
                            End Select
                        Else
                            ' In this branch step 2 is the address choice. It is reached only when
                            ' step 1 did not resolve exactly one address.
                            tReturnvalue += 1
                            tOK = AuswahlAdr(False, pIdRechKopf, "", Mid(pTyp, 8), "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                            If Not tOK Then tSchr = 0
                        End If
                    Case 3 'Kopf Text
                        tReturnvalue += 1

                        If tIsHolz Then
                            tOK = ShowKopf(pIdRechKopf, "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                            If Not tOK Then tSchr = 0
                        Else
                            tOK = AuswahlVertrag(pFormBYRef, pIdRechKopf, False, "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                            If Not tOK Then tSchr = 99
                        End If
                    Case 4 'Preise bei Holz und Waren(AQ)

                        ' Only variants 1 and 3 act here. Variant 4 and the others fall through
                        ' and advance by one without counting a step.
                        Select Case tTyp
                            Case 4

                            Case 1, 3
                                ' This branch shows two dialogs and counts two steps: wood, then
                                ' prices. A wood cancel asks before deleting, while a price cancel
                                ' deletes directly.
                                If tIsHolz Then
                                    tReturnvalue += 1

                                    tOK = ShowHolz(pFormBYRef, pIdRechKopf, "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                                    If tOK Then
                                        tReturnvalue += 1
                                        tOK = ShowPreis(pIdRechKopf, "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                                        If Not tOK Then tSchr = 0
                                    Else
                                        tSchr = 99
                                    End If

                                Else

                                    tReturnvalue += 1
                                    tOK = ShowKopf(pIdRechKopf, "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                                    If Not tOK Then
                                        tSchr = 0
                                    Else
                                        Dim tC As Integer
                                        Dim tArrC() As String
                                        tC = 0
                                        ' CONFIG_HOLZ is split on "|", and the third field is the
                                        ' column value passed to SaveCol. For example, "a|b|5"
                                        ' gives 5. A missing or empty third field gives 0.
                                        tArrC = DorlaVex.C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID = " & pIdRechKopf).Rows(0).Item("CONFIG_HOLZ").ToString.Split("|")
                                        If UBound(tArrC) >= 2 AndAlso Not IsNothing(tArrC(2)) Then tC = "0" & tArrC(2).ToString
                                        SaveCol(pIdRechKopf, True, tC)
                                    End If

                                End If
                        End Select

                    Case 5 'Preise bei Waren(AP)
                        Select Case tTyp
                            Case 1, 3
                                ' This price step runs only for variants 1 and 3 when step 4 did
                                ' not already show prices.
                                If Not tIsHolz Then
                                    tReturnvalue += 1

                                    tOK = ShowPreis(pIdRechKopf, "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                                    If Not tOK Then tSchr = 0
                                End If
                        End Select

                    Case 6 'Waren
                        Select Case tTyp
                            ' The item dialog is shown for variants 2, 3 and 4. Variants 0, 1 and
                            ' 5 pass this step silently.
                            Case 2, 3, 4
                                tReturnvalue += 1
                                tF_RechWaren = New F_Rech_Waren
                                tOK = tF_RechWaren.Run("RECH_KOPF", pIdRechKopf, False, False, "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                                If Not tOK Then tSchr = 99
                        End Select

                    Case 7 'Rechnung aus Angebot erzeuen und Waren
                        Select Case tTyp
                            ' Variant 0 builds the invoice from a quote and starts directly at
                            ' this step.
                            Case 0
                                'Holz
                                tReturnvalue += 1
                                tOK = CreateFromAngebot(pFormBYRef, pIdRechKopf, Mid(pTyp, 8), "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                                If Not tOK Then tSchr = 99

                            Case 2, 3, 4
                                'Waren
                                tReturnvalue += 1
                                tOK = ArtikelSpalte(pIdRechKopf, Mid(pTyp, 8), "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)
                                If Not tOK Then tSchr = 99

                        End Select
                    Case 8 'Zusatztext
                        Select Case tTyp
                            ' Standard additional texts are applied without a dialog and without
                            ' counting a step, so they do not affect the label total.
                            Case 1, 3
                                SetZusTextStandard(pIdRechKopf, tIdTKatAdress, 1)
                                SetZusTextStandard(pIdRechKopf, tIdTKatAdress, 2)
                        End Select

                    Case 9 'Abschlagszahlung
                        Select Case tTyp
                            ' The down-payment dialog runs for variants 0 to 3. Variant 4 is
                            ' itself a down payment, and variant 5 has no down-payment dialog
                            ' here.
                            Case 0, 1, 2, 3
                                tReturnvalue += 1
                                tOK = F_Abschlagszahlung.Run(pIdRechKopf, False, "Schritt " & tReturnvalue & " von " & tAnzahlSchritt)

                                If Not tOK Then tSchr = 99

                        End Select

                    ' Reaching step 10 is the normal end of the variant path.
                    Case 10 'fertig
                        Exit Do

                End Select

                ' Cancel handling matches the order path: 0 deletes directly, 99 asks first, and a
                ' No answer or a failed delete repeats the same step.
                If tSchr = 0 OrElse tSchr = 99 Then
                    tReturnvalue = tRetStart
                    If tSchr <> 0 Then
                        If LanviVo.C_MssgBox.Meldung("SI-RE-02{}", LanviVo.ucMssgBoxTyp.ucOkNo, "", "") <> MsgBoxResult.Yes Then
                            Continue Do
                        End If
                    End If
                    If delete(pFormBYRef, pIdRechKopf, False) Then
                        pIdRechKopf = 0
                        Exit Do
                    Else
                        Continue Do
                    End If
                End If

                tSchritt += tSchr

            Loop

        End If

        ' The function result is set before the post-processing below, so it reflects only whether
        ' an invoice ID remains.
        NewWizzard = pIdRechKopf <> 0
        If pIdRechKopf <> 0 Then
            ' The order path and variant 0 leave tTyp at 0 and skip the down-payment insertion.
            ' Every surviving invoice gets its taxes calculated.
            If tTyp <> 0 Then
                InsRechAbschlag(pIdRechKopf)
            End If
            MakeTaxes(pIdRechKopf)
        End If

    End Function

End Class
