' Links an invoice header (RECH_KOPF) to a customer address and a contract, and re-prices the
' invoice's wood lines from that contract. AuswahlAdr lets the user pick an address, plus a
' contact for small-quantity addresses, writes it into the header and clears the contract.
' AuswahlVertrag offers the open, released contracts that match the header. It then writes the
' chosen contract's payment and currency terms, or a keep-contracts flag, into the header. When
' the contract changed or the flag is set, it calls SetVertragPreise and PrefilFromVertrag. These
' steps share state only through database rows keyed by the header ID. ShowKopf and ShowPreis host
' edit controls in modal dialogs and return the control's IsWeiter value.
Imports ValvaLia
Imports System.Data.SqlClient
Imports System.Net.Mime.MediaTypeNames
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab
Imports DevExpress.Mvvm.Native
Imports DevExpress.Utils.Svg
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.Fields
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio
Imports WfpNGgen

Partial Public Class C_Rech


    ''' <summary>
    ''' Re-prices the wood lines of one invoice header by running UpdateVertrag between two SaveCol
    ''' calls. pOnlyNullPreis limits both the early check and UpdateVertrag to lines whose unit
    ''' price is null or zero.
    ''' </summary>
    Public Shared Sub SetVertragPreise(ByRef pParentFormByRef As Object, ByVal pIdRechKopf As Integer, pOnlyNullPreis As Boolean, bolFromVertrag As Boolean)
        Dim bytOhneRindeLetztePosIsOR As Boolean = True
        Dim intDefaultGradation = 0
        ' Leaves before the wait cursor is shown when no non-subtotal line qualifies, so headers
        ' with nothing to price cost only one query.
        If C_Data.Table("SELECT TOP 1 ID FROM RECH_HOLZ WHERE SUBTOTAL = 0 AND ID_RECH_KOPF = " & pIdRechKopf & IIf(pOnlyNullPreis, " AND ISNULL(PREIS_EINH,0) = 0", "")).Rows.Count = 0 Then
            Exit Sub
        End If
        Dim dat = C_Data.Table("SELECT RECH_KOPF.ID_VERTRAG_KOPF,RECH_KOPF.IST_VERTRAEGE_BEIBEHALTEN FROM RECH_KOPF WHERE RECH_KOPF.ID = " & pIdRechKopf)
        ' Without a contract, pricing continues only when the keep-contracts flag is set. This
        ' code expects the header row to exist.
        If IsDBNull(dat.Rows(0)("ID_VERTRAG_KOPF")) AndAlso dat.Rows(0)("IST_VERTRAEGE_BEIBEHALTEN") = False Then
            Exit Sub
        End If
        dat = Nothing
        WaitCursor.Show(pParentFormByRef)
        ' CONFIG_HOLZ is a pipe-separated string. ReDim Preserve to three elements makes indexes 1
        ' and 2 addressable even when fewer parts exist. Missing parts stay Nothing, which keeps
        ' the defaults True and 0.
        Dim defaultValueNew As String() =
            C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID = " & pIdRechKopf).Rows(0)("CONFIG_HOLZ").ToString.Split("|")
        ReDim Preserve defaultValueNew(2)
        If Not IsNothing(defaultValueNew(1)) Then bytOhneRindeLetztePosIsOR = (defaultValueNew(1).ToString = "1")
        ' Prefixing "0" turns an empty part into 0 and, for example, "3" into "03", which converts
        ' to 3.
        If Not IsNothing(defaultValueNew(2)) Then intDefaultGradation = "0" & defaultValueNew(2).ToString
        ' Only the second SaveCol call gets the configured bark flag and gradation. The first
        ' call, made before UpdateVertrag, always passes False and 0.
        SaveCol(pIdRechKopf, False, 0)
        UpdateVertrag(pIdRechKopf, pOnlyNullPreis, bolFromVertrag)
        SaveCol(pIdRechKopf, bytOhneRindeLetztePosIsOR, intDefaultGradation)
        WaitCursor.Close()
    End Sub

    ''' <summary>
    ''' Makes sure the header exists through KopfNewUpd, then shows ucKopf_edit in a fixed-size
    ''' modal dialog titled with localized text 697 plus ten spaces and pAddCaption.
    ''' </summary>
    Private Shared Function ShowKopf(pIdRechKopf As Integer, pAddCaption As String) As Boolean
        KopfNewUpd(pIdRechKopf)
        Dim f1 As New DevExpress.XtraEditors.XtraForm With {.StartPosition = FormStartPosition.CenterScreen,
                                                            .Icon = F_Rech.Icon,
                                                            .MinimizeBox = False,
                                                            .MaximizeBox = False}
        Dim rh As New ucKopf_edit
        rh.Run(pIdRechKopf, False, True, True, False)
        f1.Controls.Add(rh)
        Dim col = C_Loc.LoadColString(0, "697", "")
        f1.Text = col("697") & StrDup(10, " ") & pAddCaption
        Dim ctr = f1.Controls(0)
        ' The form takes the control's size, plus 30 pixels of height for the caption bar, and
        ' that size becomes the minimum before the control is docked to fill.
        f1.Width = ctr.Width : f1.Height = ctr.Height + 30
        f1.MinimumSize = f1.Size
        f1.FormBorderStyle = FormBorderStyle.FixedDialog
        ctr.Dock = DockStyle.Fill
        ctr = Nothing
        f1.ShowDialog()
        ' IsWeiter is read before Dispose, because disposing the form also disposes the hosted
        ' control.
        Dim bolWeiter As Boolean = rh.IsWeiter
        f1.Dispose()
        Return bolWeiter
    End Function
    ''' <summary>
    ''' Same pattern as ShowKopf, but hosts ucHolz_edit in a resizable, maximizable dialog with
    ''' localized title 725, and does not call KopfNewUpd first.
    ''' </summary>
    Private Shared Function ShowPreis(pIdRechKopf As Integer, pAddCaption As String) As Boolean
        Dim f1 As New DevExpress.XtraEditors.XtraForm With {.StartPosition = FormStartPosition.CenterScreen,
                                                            .Icon = F_Rech.Icon,
                                                            .MinimizeBox = False,
                                                            .MaximizeBox = True}
        Dim rh As New ucHolz_edit
        rh.Run(pIdRechKopf, False, True)
        f1.Controls.Add(rh)
        Dim col = C_Loc.LoadColString(0, "725", "")
        f1.Text = col("725") & StrDup(10, " ") & pAddCaption
        Dim ctr = f1.Controls(0)
        f1.Width = ctr.Width : f1.Height = ctr.Height + 30
        f1.MinimumSize = f1.Size
        f1.FormBorderStyle = FormBorderStyle.Sizable
        ctr.Dock = DockStyle.Fill
        ctr = Nothing
        f1.ShowDialog()
        Dim bolWeiter As Boolean = rh.IsWeiter
        f1.Dispose()
        Return bolWeiter
    End Function

    ''' <summary>
    ''' Lets the user choose the customer address of an invoice header and returns whether a choice
    ''' was accepted. pStrWhere_Ids is handed to the search form as WhereIDsAdr.
    ''' </summary>
    Public Shared Function AuswahlAdr(pReadOnly As Boolean, pIdRechKopf As Integer, pStrIZ As String, pKatTyp As String, pAddCaption As String, pStrWhere_Ids As String) As Boolean
        Dim frmAdrS As New F_Adresse_Suchen With {.WhereIDsAdr = pStrWhere_Ids}
        Dim intNewAdrKU = 0
        Dim intNewKleinkunde = 0
        Dim intNewACL = 0
        Dim intNewTypAdress = 0
        Dim dat = C_Data.Table("SELECT ID_ADR_KU,ID_KLEINKUNDE_VERM,ID_ACL,ID_T_KAT_ADRESS FROM RECH_KOPF WHERE ID = " & pIdRechKopf)
        If dat.Rows.Count > 0 Then
            ' Prefixing "0" turns NULL columns into 0, so 0 means "not set" for every ID below.
            intNewAdrKU = "0" & dat.Rows(0)(0).ToString
            intNewKleinkunde = "0" & dat.Rows(0)("ID_KLEINKUNDE_VERM").ToString
            intNewACL = "0" & dat.Rows(0)("ID_ACL").ToString
            intNewTypAdress = "0" & dat.Rows(0)("ID_T_KAT_ADRESS").ToString
        End If
        dat = Nothing
        ' When the header has no address category yet, the category ID is looked up by its TYP
        ' text. If no row matches, the ID stays 0.
        If intNewTypAdress = 0 Then
            dat = C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE TYP='" & If(pKatTyp, "").Replace("'", "''") & "'")
            If dat.Rows.Count > 0 Then intNewTypAdress = dat.Rows(0)("ID")
            dat = Nothing
        End If
        ' The original address and contact IDs are kept so that RECH_KOPF is written only on a
        ' real change.
        Dim intOldKleinKundeID As Integer = intNewKleinkunde
        Dim intOldAdrInRechKopf As Integer = intNewAdrKU
        Dim IZ As String = ""
        Dim wh As String = ""
        C_Selection.MainFromWhere(pStrIZ, IZ, wh, C_SharedData.ID_ACL)
        IZ = C_Gen.GetFrom("HAB", 39, IZ)

        Dim isOK As Boolean = False
        ' With an empty pAddCaption the dialog runs once. In assistant mode (non-empty caption), a
        ' failed or cancelled choice shows a question: any answer other than Yes repeats the
        ' selection, and Yes leaves with False.
        Do
            ' Marks addresses that own wood lots of this category not yet linked to any invoice of
            ' the same category. The "0" prefix before the category ID still forms a valid number,
            ' for example 05.
            frmAdrS.ShowColorLine = "SELECT HIZHAB_RECH_DATA.ID_ADR " &
                "FROM " & IZ &
                " INNER Join HAB_KOPF_KAT_ADRESS_HABART ON HAB_KOPF_KAT_ADRESS_HABART.ID_HAB_KOPF = HAB_KOPF.ID AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART = HAB.ID_T_HABART AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_KAT_ADRESS = 0" & intNewTypAdress &
                " Left Join HAB_RECH_DATA HIZHAB_RECH_DATA ON HIZHAB_RECH_DATA.ID_T_KAT_ADRESS = 0" & intNewTypAdress & " And HIZHAB_RECH_DATA.ID_HAB = HAB.ID " &
                "LEFT JOIN (  SELECT RECH_HOLZ_HAB.ID_HAB  FROM RECH_KOPF   INNER JOIN RECH_HOLZ_HAB  ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID  WHERE RECH_KOPF.ID_T_KAT_ADRESS =0" & intNewTypAdress &
                " ) RHAB ON  HAB.ID = RHAB.ID_HAB " &
                " WHERE RHAB.ID_HAB IS NULL AND  HIZHAB_RECH_DATA.ID_ADR IS NOT NULL  " &
                " GROUP BY HIZHAB_RECH_DATA.ID_ADR"

            isOK = False
            ' After Run returns True, intNewAdrKU is used as the selected address.
            If frmAdrS.Run(pReadOnly, intNewAdrKU, "ADR_" & pKatTyp & "_HELP", pAddCaption, C_SharedData.ID_ACL) Then
                ' Diese SQL-Zeile nimmt die Adresse und fragt ob als Adresse "KleinMengen" angehakt ist.
                ' Wenn das der Fall ist liefert das SQL eine Zeile, ansonsten keine.
                Dim dtkm = C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE IST_KLEINMENGEN = 1 AND ID = " & intNewAdrKU)
                If dtkm.Rows.Count = 1 Then ' Wenn das der Fall ist müssen wir den Ansprechpartner ermitteln.
                    Dim frmKK As New F_KleinKunde_Auswahl
                    If frmKK.Run(False, intNewKleinkunde, dtkm.Rows(0)("KURZBEZEICHNUNG"), pAddCaption, intNewACL) Then
                        isOK = True
                    End If
                Else               ' Das ist eine normale Adresse, kein Kleinmengenkunde.
                    intNewKleinkunde = 0
                    isOK = True
                End If
                dtkm = Nothing
                ' Both the address and the contact are compared, so switching only the contact of
                ' the same small-quantity address also writes the header.
                If isOK AndAlso (intOldAdrInRechKopf <> intNewAdrKU Or intOldKleinKundeID <> intNewKleinkunde) Then  ' Wirklich Änderungen in RECH_KOPF vorgenommen ?
                    ' A zero ID is stored as NULL. The contract is cleared because it belonged to
                    ' the previous address. IST_ELDAT_ERHALTEN comes from the new address through
                    ' a join on a constant ID, and ISNULL gives 0 when no ADR row matches.
                    C_Data.ExecuteSQL($"UPDATE RECH_KOPF SET  ID_ADR_KU = {IIf(intNewAdrKU = 0, "NULL", intNewAdrKU)}," &
                    $" ID_KLEINKUNDE_VERM = {IIf(intNewKleinkunde = 0, "NULL", intNewKleinkunde)}," &
                    $" ID_VERTRAG_KOPF = NULL" &
                    $" ,IST_ELDAT_ERHALTEN =  ISNULL(ADR.BELEG_ELDAT_ERHALTEN,0) " &
                    $" FROM RECH_KOPF " &
                    $" LEFT JOIN ADR on ADR.ID = {intNewAdrKU}" &
                    $" WHERE RECH_KOPF.ID =0{pIdRechKopf}")
                    ' A contact that is dropped and no longer referenced by any other header is
                    ' deleted, so KLEINKUNDE_VERM keeps no orphan rows.
                    If intNewKleinkunde = 0 And intOldKleinKundeID <> 0 Then
                        If C_Data.Table("SELECT TOP 1 ID FROM RECH_KOPF WHERE ID_KLEINKUNDE_VERM = " & intOldKleinKundeID).Rows.Count = 0 Then
                            C_Data.ExecuteSQL("DELETE FROM KLEINKUNDE_VERM WHERE ID = " & intOldKleinKundeID)
                        End If
                    End If
                End If
            End If

            ' ASSISTENT
        Loop While pAddCaption <> "" AndAlso Not isOK AndAlso (pAddCaption = "" OrElse C_MssgBox.Meldung("SI-RE-02{" & C_Loc.MeldungText("FE-HV-06") & vbNewLine & "}", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes)

        frmAdrS.Dispose()
        Return isOK
    End Function
    ''' <summary>
    ''' Same as the full overload without restricting the address search to given IDs.
    ''' </summary>
    Public Shared Function AuswahlAdr(pReadOnly As Boolean, pIdRechKopf As Integer, pStrIZ As String, pKatTyp As String, pAddCaption As String) As Boolean
        Return AuswahlAdr(pReadOnly, pIdRechKopf, pStrIZ, pKatTyp, pAddCaption, "")
    End Function

    ''' <summary>
    ''' Convenience overload that never shows the no-contract message or the Yes/No/Cancel pricing
    ''' question.
    ''' </summary>
    Public Shared Function AuswahlVertrag(ByRef pParentFormByRef As Object, pIDRechKopf As Integer, Optional pOnlyExistsArtikel As Boolean = False, Optional pAddCaption As String = "") As Boolean
        Return AuswahlVertrag(pParentFormByRef, pIDRechKopf, pOnlyExistsArtikel, pAddCaption, False)
    End Function
    ''' <summary>
    ''' Lets the user pick a contract for an invoice header and returns whether the step completed.
    ''' This is True also when no contract exists or the keep button was used.
    ''' </summary>
    Public Shared Function AuswahlVertrag(ByRef pParentFormByRef As Object, pIdRechKopf As Integer, pOnlyExistsArtikel As Boolean, pAddCaption As String, pShowMsq As Boolean) As Boolean
        '#####################################################################
        ' pIdRechKopf         --- ID_RECH_KOPF
        ' pOnlyExistsArtikel  --- "Nur Verträge anzeigen in denen Artikel vorhanden ist"
        ' pAddCaption         --- Der aktuelle Titel des Formulars, der um diesen Text erweitert wird
        '#####################################################################

        Dim idVertragOld As Integer
        Dim aktVertragOk As Boolean = False
        Dim isVertrag As Boolean = True

        ' Daten des RechnungsKopfes lesen
        Dim col = C_Loc.LoadColString(1, "3684,927,928", "")
        ' The forest-owner association address is joined only when the header's address category
        ' is flagged as forest owner. Otherwise ID_ADR_WBFBG is NULL and becomes 0.
        Dim dat = C_Data.Table("SELECT RECH_KOPF.ID_VERTRAG_KOPF,RECH_KOPF.ID_ACL,RECH_KOPF.ID_T_KAT_ADRESS,RECH_KOPF.ID_ADR_KU, T_KAT_ADRESS.TYP,ADR_WB.ID_ADR_WBFBG " &
                                "FROM RECH_KOPF " &
                                " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " &
                                " LEFT JOIN ADR_WB ON ADR_WB.ID_ADR = RECH_KOPF.ID_ADR_KU AND T_KAT_ADRESS.IST_WALDBESITZER = 1 " &
                                "WHERE RECH_KOPF.ID = " & pIdRechKopf)
        Dim pIdACL As Integer = 0
        Dim pTypAdr As String = ""
        Dim pBaseAdr As Integer = 0
        Dim pWBFbg As Integer = 0
        ' If the header is missing, every value keeps its default, so the category filter compares
        ' TYP with an empty string.
        If dat.Rows.Count = 1 Then
            idVertragOld = "0" & dat.Rows(0)("ID_VERTRAG_KOPF").ToString
            pIdACL = "0" & dat.Rows(0)("ID_ACL").ToString
            pTypAdr = dat.Rows(0)("TYP").ToString
            pBaseAdr = "0" & dat.Rows(0)("ID_ADR_KU").ToString
            pWBFbg = "0" & dat.Rows(0)("ID_ADR_WBFBG").ToString
        Else
            idVertragOld = 0
        End If
        dat = Nothing

        ' variable selektion
        Dim IZ = C_GenOld.GetFrom("VERTRAG", 25, C_GenOld.GetFrom("VERTRAG", 22, ""))
        ' Contracts must be of the header's category, released and not closed. They must have no
        ' address, the header's address, or the association address when one exists. The ACL
        ' filter and, optionally, at least one VERTRAG_WAREN row also apply.
        Dim wh As String =
            " T_KAT_ADRESS.TYP= '" & pTypAdr.Replace("'", "''") & "' " &
            " AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" &
            " AND (ID_ADR_KU IS NULL OR ID_ADR_KU = " & pBaseAdr &
            IIf(pWBFbg = 0, "", " OR ID_ADR_KU = " & pWBFbg) & ")" &
            C_Selection.ACL("VERTRAG_KOPF", pIdACL) &
            If(pOnlyExistsArtikel, " AND VERTRAG_KOPF.ID IN (SELECT ID_VERTRAG_KOPF FROM VERTRAG_WAREN)", "")


        isVertrag = (C_Data.Table("SELECT VERTRAG_KOPF.ID FROM  " & IZ & "WHERE " & wh).Rows.Count > 0)
        If Not isVertrag Then     ' Gibt es die ID_Vertr im IZplus WH Vertrag ?
            ' Clears the contract and the keep flag. aktVertragOk is True, so the re-read below
            ' runs, but with no contract and no flag, nothing is re-priced.
            C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_VERTRAG_KOPF = NULL,IST_VERTRAEGE_BEIBEHALTEN = 0 WHERE ID = " & pIdRechKopf) ' Nein! Setzte in RECH_KOPF die ID auf NULL und IST_VERTRAEGE_BEIBEHALTEN = 0
            aktVertragOk = True
        Else    ' Übergabe des Themas und der Where-Clause der Vertragssuche an F_Vertrag_Auswahl
            Dim Res As Integer
            Dim pFrm = New F_Vertrag_Auswahl
            Dim bolBeibehalt As Boolean = False
            ' Adds a keep-contracts button to the selection form, labelled with localized text
            ' 3684.
            Dim customA As New BarButtonItem With {.Name = "bbiBeibehalten", .Caption = col("3684")}
            With customA
                .ImageOptions.ImageKey = "trackingchanges_allmarkup"
                .ImageOptions.LargeImageKey = "trackingchanges_allmarkup"
                ' The lambda captures bolBeibehalt, so the result of the last click is still
                ' visible after Run returns.
                AddHandler .ItemClick, Sub(sender, e) bolBeibehalt = onVertragBeibehalten_ItemClick(pFrm, pIdRechKopf)
            End With
            pFrm.AddCustomCustomAction(customA)

            aktVertragOk = pFrm.Run(Res, IZ, wh, "'" & pTypAdr & "'", True, pAddCaption)   'F_VertragAuswahl
            pFrm.Dispose()
            ' Setting Res to -1 makes both update branches below skip. The header then keeps the
            ' NULL contract and the flag written by the button handler.
            If bolBeibehalt Then    ' Handelt es sich um den Button "Beibehalten"?

                aktVertragOk = True
                Res = -1
            End If
            ' A result of 0 with a successful Run means no contract was chosen, so contract and
            ' flag are cleared.
            If aktVertragOk And Res = 0 Then  ' Berücksichtigt das "Nein" UND "Abbrechen" (Falls ein Vertrag ausgewählt war, durch F_VertragAuswahl)
                C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_VERTRAG_KOPF = NULL,IST_VERTRAEGE_BEIBEHALTEN = 0 WHERE ID = " & pIdRechKopf)
            ElseIf aktVertragOk And Res > 0 Then
                ' Copies payment terms and currency from the chosen contract. The rate is the
                ' contract's own KURS if set. Otherwise it is the newest rate valid today: the
                ' selling rate for outgoing-invoice categories, else the buying rate. ISNULL falls
                ' back to 1. The join ON 1=1 with a one-row subquery sets the terms to NULL if the
                ' contract row is missing.
                C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_VERTRAG_KOPF = A.ID,ID_T_NETTOTAGE = A.ID_T_NETTOTAGE,NETTOTAGE      = A.NETTOTAGE,SKONTOTAGE1    = A.SKONTOTAGE1,SKONTO1        = A.SKONTO1,SKONTOTAGE2    = A.SKONTOTAGE2,SKONTO2        = A.SKONTO2,IST_VERTRAEGE_BEIBEHALTEN = 0,ID_T_WAEHRUNG  = A.ID_T_WAEHRUNG,KURS           = ISNULL(A.KURS,1) " &
                                  "FROM RECH_KOPF LEFT JOIN (SELECT VERTRAG_KOPF.ID, " &
                                  "T_NETTOTAGE.ID ID_T_NETTOTAGE,T_NETTOTAGE.NETTOTAGE, " &
                                  "T_NETTOTAGE.SKONTOTAGE1, T_NETTOTAGE.SKONTO1, " &
                                  "T_NETTOTAGE.SKONTOTAGE2, T_NETTOTAGE.SKONTO2,VERTRAG_KOPF.ID_T_WAEHRUNG," &
                                  "CASE WHEN VERTRAG_KOPF.KURS IS NOT NULL THEN VERTRAG_KOPF.KURS " &
                                  "WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN TSP_KURS_WAEHRUNG.KURS_VK ELSE TSP_KURS_WAEHRUNG.KURS_EK END KURS " &
                                  "FROM VERTRAG_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS " &
                                  "LEFT JOIN T_NETTOTAGE ON T_NETTOTAGE.ID = VERTRAG_KOPF.ID_T_NETTOTAGE " &
                                  "LEFT JOIN (SELECT MAX(TSP_KURS_WAEHRUNG.ID) ID,TSP_KURS_WAEHRUNG.ID_T_WAEHRUNG FROM TSP_KURS_WAEHRUNG WHERE CAST(GETDATE() as date) BETWEEN CAST(TSP_KURS_WAEHRUNG.DATUM_VON as date) AND CAST(TSP_KURS_WAEHRUNG.DATUM_BIS as date) GROUP BY TSP_KURS_WAEHRUNG.ID_T_WAEHRUNG) W ON W.ID_T_WAEHRUNG = VERTRAG_KOPF.ID_T_WAEHRUNG " &
                                  "LEFT JOIN TSP_KURS_WAEHRUNG ON TSP_KURS_WAEHRUNG.ID = W.ID " &
                                  "WHERE VERTRAG_KOPF.ID = " & Res & ") A ON 1=1 " &
                                  "WHERE RECH_KOPF.ID = " & pIdRechKopf)

            End If
        End If
        If pShowMsq And Not isVertrag Then
            C_MssgBox.Meldung($"FE-G1-07", ucMssgBoxTyp.OK_O, "", "")
        End If
        Dim blnHasVertragFromRechKopf As Boolean = False, bolOnLoad As Boolean = False
        If aktVertragOk Then
            dat = C_Data.Table("SELECT ID_VERTRAG_KOPF,IST_VERTRAEGE_BEIBEHALTEN FROM RECH_KOPF WHERE ID = " & pIdRechKopf)
            ' Compares numerically after the "0" prefix. For example, old 0 and new 7 give "07",
            ' which is not 0 and differs from 0, so it is True. Old 12 and new 12 give False, and
            ' an unchanged contract is not re-priced.
            blnHasVertragFromRechKopf = "0" & dat.Rows(0)("ID_VERTRAG_KOPF").ToString <> 0 AndAlso ("0" & dat.Rows(0)("ID_VERTRAG_KOPF").ToString) <> idVertragOld
            bolOnLoad = dat.Rows(0)("IST_VERTRAEGE_BEIBEHALTEN")
            dat = Nothing
            ' Prices are applied when the contract changed or the keep flag is set. Without
            ' messages, only lines with a null or zero price are re-priced.
            If (blnHasVertragFromRechKopf Or bolOnLoad) Then
                If Not pShowMsq Then
                    SetVertragPreise(pParentFormByRef, pIdRechKopf, True, False)
                Else
                    C_MssgBox.textYes = col("927")
                    C_MssgBox.textNo = col("928")
                    ' Yes re-prices all lines, No only lines with a null or zero price, and Cancel
                    ' leaves prices as they are.
                    Select Case C_MssgBox.Meldung("SI-GL-21", ucMssgBoxTyp.YESNOCancel, "", "")
                        Case MsgBoxResult.Yes
                            SetVertragPreise(pParentFormByRef, pIdRechKopf, False, False)
                        Case MsgBoxResult.No
                            SetVertragPreise(pParentFormByRef, pIdRechKopf, True, False)
                    End Select
                End If
                ' Runs for every answer to the question above, including Cancel.
                PrefilFromVertrag(pIdRechKopf)
            End If
        End If
        Return aktVertragOk
    End Function

    ''' <summary>
    ''' Copies the delivery type from the header's contract. This happens only when the contract has
    ''' one and the address category is outgoing invoice or forest owner. The inner joins leave
    ''' headers without a contract unchanged.
    ''' </summary>
    Public Shared Sub PrefilFromVertrag(pIdRechKopf As Integer)
        C_Data.ExecuteSQL("UPDATE RECH_KOPF SET RECH_KOPF.ID_T_LIEFERART=VERTRAG_KOPF.ID_T_LIEFERART " &
                                "FROM RECH_KOPF  INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID =RECH_KOPF.ID_VERTRAG_KOPF " &
                                " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " &
                                " WHERE VERTRAG_KOPF.ID_T_LIEFERART IS NOT NULL AND RECH_KOPF.ID=0" & pIdRechKopf &
                                " AND ( T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 OR T_KAT_ADRESS.IST_WALDBESITZER =1) ")
    End Sub
    ''' <summary>
    ''' Handler of the keep button. It collects the distinct addresses that own the wood lots
    ''' attached to this invoice for the header's category.
    ''' </summary>
    Private Shared Function onVertragBeibehalten_ItemClick(parentFrm As Form, pIdKopf As Integer) As Boolean
        Dim frisch_verst_datentabelle = C_Data.Table("SELECT HAB_RECH_DATA.ID_ADR FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB .ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS INNER JOIN ADR ON ADR.ID = HAB_RECH_DATA.ID_ADR WHERE RECH_KOPF.ID = " & pIdKopf & " GROUP BY HAB_RECH_DATA.ID_ADR")
        ' More than one owner address blocks keeping, and the selection form stays open. With zero
        ' or one address, the contract is cleared, the keep flag is set and the form is closed.
        If frisch_verst_datentabelle.Rows.Count > 1 Then
            C_MssgBox.ucMssgBox("Der Assistent kann nicht fortgesetzt werden, da sich in Ihrer Holzauswahl unterschiedliche Verträge mit unterschiedlichen Kunden befinden.", ucMssgBoxTyp.OK_O, "", "")
            Return False
        Else
            C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_VERTRAG_KOPF = NULL,IST_VERTRAEGE_BEIBEHALTEN = 1 WHERE ID = " & pIdKopf)
            parentFrm.Close()
            Return True
        End If
    End Function


End Class
