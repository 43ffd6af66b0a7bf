' Code-behind for the ANGEBOT_KOPF header edit page, which can run standalone or as a wizard step.
' ValueData fills every lookup control with SQL that embeds ID_Kopf, so the header row must exist
' before it runs. The toolbar handlers switch between view and edit mode, save to ANGEBOT_KOPF and
' ANGEBOT_KOPF_FREE, or close the parent form. The ValueChanged handlers keep the skonto and net
' due dates equal to the invoice date plus the entered day counts. Shared state includes ID_Kopf,
' bolNew, bolLoad, isWizard and bolGoNextStepWizard.
Imports DevExpress.XtraEditors
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports MidetorNGgen
Imports CalneRio
Imports ObraBex
Partial Public Class ucAngebotKopf_edit
    Inherits BaseWizzardPage


    ''' <summary>
    ''' Reads the header's ID_ACL, then loads each lookup control from its own SELECT through
    ''' C_Comm.uchSQL; the three relation lists are filtered by that ACL.
    ''' </summary>
    Private Sub ValueData()
        Dim lngID_ACL As Integer

        ' If no header row matches ID_Kopf, lngID_ACL keeps its default of 0.
        With C_Data.Table("SELECT ID_ACL FROM ANGEBOT_KOPF WHERE ID = " & ID_Kopf)
            If .Rows.Count > 0 Then
                ' Prefixing "0" lets a NULL or empty ID_ACL still convert to an Integer: "0" & ""
                ' gives "0", which becomes 0, and "0" & "12" gives "012", which becomes 12.
                lngID_ACL = "0" & .Rows(0)("ID_ACL").ToString
            End If
        End With

        'Auswahl Knöpfe

        C_Comm.uchSQL(uchRechnungsart,
               "SELECT T_RECHNUNGSART.ID,T_RECHNUNGSART.NUMMER, T_RECHNUNGSART.LANG " &
               "FROM T_RECHNUNGSART " &
               "WHERE ISNULL(T_RECHNUNGSART.UNZULASSIG,0) = 0 " &
               "ORDER BY T_RECHNUNGSART.LDNR")

        ' The three relation lists differ only in POS (1, 2, 3). Each offers types configured in
        ' EINST_REL_POS for module ANGEBOT_KOPF, and the ACL fragment is spliced into the WHERE
        ' clause just before ORDER BY. A NULL STANDART comes back as 0 in the _STANDART column.
        C_Comm.uchSQL(uchRelTable1,
               "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
               "FROM T_RELTABLE " &
               "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
               "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ANGEBOT_KOPF' AND POS = 1)" & C_Selection.ACL("T_RELTABLE", lngID_ACL) &
               " ORDER BY T_RELTABLE.LDNR")

        ' Second relation slot, POS = 2 in EINST_REL_POS.
        C_Comm.uchSQL(uchRelTable2,
               "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG ,  ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
               "FROM T_RELTABLE " &
               "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
               "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ANGEBOT_KOPF' AND POS = 2)" & C_Selection.ACL("T_RELTABLE", lngID_ACL) &
               " ORDER BY T_RELTABLE.LDNR")
        ' Third relation slot, POS = 3 in EINST_REL_POS.
        C_Comm.uchSQL(uchRelTable3,
               "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG ,  ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
               "FROM T_RELTABLE " &
               "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
               "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ANGEBOT_KOPF' AND POS = 3)" & C_Selection.ACL("T_RELTABLE", lngID_ACL) &
               " ORDER BY T_RELTABLE.LDNR")

        ' UNZULASSIG is compared without ISNULL here, so ACL rows where it is NULL are not listed.
        C_Comm.uchSQL(uchACL,
               "SELECT ACL.ID,ACL.KURZ,ACL.LANG " &
               "FROM ACL " &
               "WHERE ACL.UNZULASSIG=0 " &
               "ORDER BY ACL.KURZ")

        ' The filter depends on the address category of this header. If IST_AUSGANGSRECHNUNG = 1,
        ' IST_VK must be 1 and IST_EK is compared with itself. Otherwise IST_VK is compared with
        ' itself and IST_EK must be 1. A column compared with itself passes unless it is NULL.
        C_Comm.uchSQL(uchLieferart,
               "SELECT T_LIEFERART.ID,T_LIEFERART.KURZ,T_LIEFERART.LANG " &
               "FROM T_LIEFERART " &
               "WHERE T_LIEFERART.UNZULASSIG = 0 " &
               "AND T_LIEFERART.IST_VK = CASE WHEN (SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.ID IN (SELECT ID_T_KAT_ADRESS FROM ANGEBOT_KOPF WHERE ID = " & ID_Kopf & ")) = 1 THEN  1 " &
                          " ELSE T_LIEFERART.IST_VK " &
                          " END AND T_LIEFERART.IST_EK = CASE WHEN (SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.ID IN (SELECT ID_T_KAT_ADRESS FROM ANGEBOT_KOPF WHERE ID = " & ID_Kopf & ")) = 1 THEN  " &
                          " T_LIEFERART.IST_EK ELSE  1" &
                          " END " &
                          "ORDER BY T_LIEFERART.LDNR")

        C_Comm.uchSQL(uchKatPreise,
               "SELECT T_KAT_PREISE.ID, T_KAT_PREISE.KURZ, T_KAT_PREISE.LANG " &
               "FROM T_KAT_PREISE " &
               "WHERE ISNULL (T_KAT_PREISE.UNZULASSIG,0) = 0 " &
               "ORDER BY LDNR")

        ' Builds a fixed two-row list from localized strings 823 and 824, with ID 1 and 2; KURZ is
        ' the first character of each text. The save stores IST_NETTO = 1 only for ID 1.
        C_Comm.uchSQL(uchNettoBrutto, "SELECT 1 AS ID, '" & Strings.Left(ColString("823"), 1) & "'  AS KURZ, '" & ColString("823") & "' AS LANG UNION ALL " &
                                         "SELECT 2 AS ID, '" & Strings.Left(ColString("824"), 1) & "' AS KURZ, '" & ColString("824") & "' AS LANG ")

        C_Comm.uchSQL(uchGeschaeftsfall, "SELECT ID,KURZ,LANG FROM T_GESCHAEFTSFALL WHERE UNZULASSIG = 0 ORDER BY LDNR")

        ' The CASE picks FUR_AUSGANGSRECHNUNG or FUR_EINGANGSRECHNUNG by the same address-category
        ' flag used for the delivery types, and that column must equal 1.
        C_Comm.uchSQL(uchZahlart, "SELECT ID,KURZ,LANG FROM T_ZAHLART WHERE UNZULASSIG = 0 AND CASE WHEN (SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.ID IN (SELECT ID_T_KAT_ADRESS FROM ANGEBOT_KOPF WHERE ID = " & ID_Kopf & ")) =1 THEN FUR_AUSGANGSRECHNUNG ELSE FUR_EINGANGSRECHNUNG END = 1  ORDER BY LDNR")
        C_Comm.uchSQL(uchStatus, "SELECT T_ANGEBOTSTATUS.ID,T_ANGEBOTSTATUS.NUMMER,T_ANGEBOTSTATUS.LANG " &
"FROM T_ANGEBOTSTATUS " &
"WHERE ISNULL(T_ANGEBOTSTATUS.UNZULASSIG,0) = 0 " &
"ORDER BY LDNR  ")

    End Sub

    ''' <summary>
    ''' Enters edit mode: EnableButtons(False) switches the toolbar state, then focus moves to the
    ''' first editable lookup.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick


        EnableButtons(False)
        uchRechnungsart.Focus()
    End Sub

   
    ''' <summary>
    ''' In wizard mode, cancel closes the hosting form at once with no prompt.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        If isWizard = True Then
            CType(ParentForm, XtraForm).Close()
            Exit Sub
        End If

        ' A new header is closed only after the user confirms with Yes. An existing one is
        ' reloaded through RefreshData, which drops unsaved edits, and the toolbar returns to view
        ' mode.
        If bolNew Then
            ' The message key carries the text of FE-AN-10 embedded between braces.
            If C_MssgBox.Meldung("SI-AN-02{" & C_Loc.MeldungText("FE-AN-10") & vbCrLf & "}", ucMssgBoxTyp.JaNein, "", "") = vbYes Then
                CType(ParentForm, XtraForm).Close()
            End If
        Else
            '4 Enable Buttons
            RefreshData()
            EnableButtons(True)

        End If


    End Sub
    ''' <summary>
    ''' Nothing is written unless RequiredCheckDX passes for the gcSize layout.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If C_Layout.RequiredCheckDX("", gcSize) Then

            ' Each pair maps a column of the row with ID = ID_Kopf to a control or a literal
            ' value. IST_NETTO is "1" only when ValueID is "1"; any other selection, including
            ' none, is stored as "0".
            C_Layout.ExecuteFormatSQL("ANGEBOT_KOPF", "ID", ID_Kopf,
                                      New Object(,) _
                                      {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                       {"ID_T_LIEFERART", uchLieferart.ValueID},
                                       {"DATUM_ANDERUNG", "GETDATE()"},
                                       {"ID_T_ANGEBOTSTATUS", uchStatus},
                                       {"DATUM_BIS", ucdDatumBis},
                                       {"DATUM_VON", ucdDatumVon},
                                        {"ID_T_RECHNUNGSART", uchRechnungsart},
                                        {"DATUM_RECH", ucdDatumRech},
                                        {"IST_NETTO", If(uchNettoBrutto.ValueID <> "1", "0", "1")},
                                       {"DATUM_NETTO", ucdDatumNetto},
                                       {"DATUM_LIEFER", ucdDatumLiefer},
                                        {"DATUM_SKONTO1", ucdDatumSkonto1},
                                        {"DATUM_SKONTO2", ucdDatumSkonto2},
                                       {"SKONTO1", ucnSkonto1},
                                       {"SKONTO2", ucnSkonto2},
                                       {"ID_T_KAT_PREISE", uchKatPreise},
                                       {"ID_AUFTRAG_KOPF", uchAuftrag_Kopf},
                                        {"ID_T_ZAHLART", uchZahlart},
                                        {"DATUM_LEISTBRING", ucdLeistBring},
                                        {"BEMERKUNG_INTERN", ucrBemerkungIntern},
                                        {"BEMERKUNG_EXTERN", ucrBemerkungExtern},
                                        {"FREMB_BELEG_NR", uctFrembBelegNR},
                                        {"ID_T_GESCHAEFTSFALL", uchGeschaeftsfall}})

            ' The free fields and the three relation slots go to a separate table keyed by
            ' ID_ANGEBOT_KOPF instead of ID.
            C_Layout.ExecuteFormatSQL("ANGEBOT_KOPF_FREE", "ID_ANGEBOT_KOPF", ID_Kopf,
                                      New Object(,) _
                                      {{"FREIDATUM1", ucdFreiDatum1},
                                       {"FREIDATUM2", ucdFreiDatum2},
                                       {"FREIDATUM3", ucdFreiDatum3},
                                       {"FREITEXT1", uctFreiText1},
                                       {"FREITEXT2", uctFreiText2},
                                       {"FREITEXT3", uctFreiText3},
                                       {"FREINUM1", ucnFreiNum1},
                                       {"FREINUM2", ucnFreiNum2},
                                       {"FREINUM3", ucnFreiNum3},
                                       {"FREICHECK1", uccFreiCheck1},
                                       {"FREICHECK2", uccFreiCheck2},
                                       {"FREICHECK3", uccFreiCheck3},
                                       {"ID_T_RELTABLE1", uchRelTable1},
                                       {"ID_T_RELTABLE2", uchRelTable2},
                                       {"ID_T_RELTABLE3", uchRelTable3}})

            ' ReturnValue and bolChange are set only after both updates, so callers can tell that
            ' a save happened. The caption is then refreshed from the number field.
            ReturnValue = ID_Kopf
            bolChange = True
            EnableButtons(True)
            Caption = "Kopfdaten - AngebotNr: " & uctNummer.Value
            ' Reports this wizard step as completed successfully.
            OnWizzardStepCompleted(Me, True)

        End If
    End Sub

    ''' <summary>
    ''' Posts a system command to the handle of the parent of the widget document's control. The
    ''' CType calls throw InvalidCastException if Parent is not a WidgetContainer.
    ''' </summary>
    Private Sub bbiclose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(ParentForm, CType(CType(Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Control.Parent.Handle, &HF120)

    End Sub

    ''' <summary>
    ''' Shows the detail info form for this header's ID and table name, then disposes it.
    ''' </summary>
    Private Sub bbiInfo_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim frm As New CalneRio.F_DetailInfo
        frm.Run(CStr(ID_Kopf), "ANGEBOT_KOPF")
        frm.Dispose()
    End Sub

    Private Sub ucKopf_edit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Localized strings are loaded before the custom action menu is built.
        C_Loc.LoadFormStrings(Me, True)

        Call New C_FormAction(Me).InitCustomActionMenu()
        ' For a new header, DoEvents handles pending UI messages before focus goes to the number
        ' field.
        If bolNew Then
            Application.DoEvents()
            uctNummer.Focus()
        End If

    End Sub

    Private Sub bbiWeiter_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWeiter.ItemClick
        ' bolWeiter is set before Close so it is already True when the form closes.
        bolWeiter = True
        CType(ParentForm, XtraForm).Close()

    End Sub

    ''' <summary>
    ''' Skonto date 1 is the invoice date plus the skonto days: invoice date 10th plus 14 days gives
    ''' the 24th. It is cleared if either input is empty. Non-numeric day text makes Convert.ToInt32
    ''' throw.
    ''' </summary>
    Private Sub ucnSkontoTage1_ValueChanged() Handles ucnSkontoTage1.ValueChanged
        If ucnSkontoTage1.Value <> "" And ucdDatumRech.Value <> "" Then
            ucdDatumSkonto1.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnSkontoTage1.Value), ucdDatumRech.ValueDate)
        Else
            ucdDatumSkonto1.Value = ""
        End If
        ' Without skonto days the skonto percentage is locked and cleared, so a percentage never
        ' stays without a period.
        ucnSkonto1.ValueLock = ucnSkontoTage1.Value = ""
        If ucnSkonto1.ValueLock Then ucnSkonto1.Value = ""
    End Sub

    ''' <summary>
    ''' Same rule for the second skonto period: date from invoice date plus days, and the percentage
    ''' locked and cleared when the days are empty.
    ''' </summary>
    Private Sub ucnSkontoTage2_ValueChanged() Handles ucnSkontoTage2.ValueChanged
        If ucnSkontoTage2.Value <> "" And ucdDatumRech.Value <> "" Then
            ucdDatumSkonto2.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnSkontoTage2.Value), ucdDatumRech.ValueDate)
        Else
            ucdDatumSkonto2.Value = ""
        End If
        ucnSkonto2.ValueLock = ucnSkontoTage2.Value = ""
        If ucnSkonto2.ValueLock Then ucnSkonto2.Value = ""
    End Sub

    ''' <summary>
    ''' The net due date follows the same rule, but no percentage field is tied to it, so nothing is
    ''' locked.
    ''' </summary>
    Private Sub ucnNettoTage_ValueChanged() Handles ucnNettoTage.ValueChanged
        If ucnNettoTage.Value <> "" And ucdDatumRech.Value <> "" Then
            ucdDatumNetto.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnNettoTage.Value), ucdDatumRech.ValueDate)
        Else
            ucdDatumNetto.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' A new invoice date recomputes all three derived dates, clearing those whose day count is
    ''' empty. Locks are left unchanged.
    ''' </summary>
    Private Sub ucdDatumRech_ValueChanged() Handles ucdDatumRech.ValueChanged
        If ucnSkontoTage1.Value <> "" And ucdDatumRech.Value <> "" Then
            ucdDatumSkonto1.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnSkontoTage1.Value), ucdDatumRech.ValueDate)
        Else
            ucdDatumSkonto1.Value = ""
        End If
        If ucnSkontoTage2.Value <> "" And ucdDatumRech.Value <> "" Then
            ucdDatumSkonto2.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnSkontoTage2.Value), ucdDatumRech.ValueDate)
        Else
            ucdDatumSkonto2.Value = ""
        End If
        If ucnNettoTage.Value <> "" And ucdDatumRech.Value <> "" Then
            ucdDatumNetto.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnNettoTage.Value), ucdDatumRech.ValueDate)
        Else
            ucdDatumNetto.Value = ""
        End If
    End Sub


    ''' <summary>
    ''' Double-click opens the same preset lookup as Ctrl on the field.
    ''' </summary>
    Private Sub ucnNettoTage_DoubleClick(sender As System.Object, e As System.EventArgs) Handles ucnNettoTage.DoubleClick
        ucnNettoTage_ValuePressCtrl()

    End Sub

    ''' <summary>
    ''' Lets the user pick a T_NETTOTAGE preset and copies its net days, skonto days and skonto
    ''' percentages into the page.
    ''' </summary>
    Private Sub ucnNettoTage_ValuePressCtrl() Handles ucnNettoTage.ValuePressCtrl
        Dim colRtf = C_Loc.LoadColString(0, "264", "")

        ' Localized text 264 and the field captions become the grid's column titles. They are
        ' placed inside single-quoted aliases.
        Dim SQL As String =
           "SELECT ID, NUMMER, LANG as '" & colRtf("264") &
           "', SKONTOTAGE1 as '" & ucnSkontoTage1.ValueCaption &
           "', SKONTO1 as '" & ucnSkonto1.ValueCaption &
           "', SKONTOTAGE2 as '" & ucnSkontoTage2.ValueCaption &
           "', SKONTO2 as '" & ucnSkonto2.ValueCaption &
           "', NETTOTAGE as '" & ucnNettoTage.ValueCaption &
           "' FROM T_NETTOTAGE WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR "

        Dim ID As Integer
        ' Only when GridHelp returns True is ID used to fetch the chosen preset. Rows(0) assumes
        ' that row exists.
        If C_Position.GridHelp(ParentForm, ucnNettoTage.ValueCaption, ID, SQL) Then
            With C_Data.Table("SELECT NETTOTAGE, SKONTOTAGE1, SKONTO1, SKONTOTAGE2, SKONTO2 FROM T_NETTOTAGE WHERE ID = " & ID)
                ucnNettoTage.Value = .Rows(0)("NETTOTAGE").ToString
                ucnSkontoTage1.Value = .Rows(0)("SKONTOTAGE1").ToString
                ucnSkonto1.Value = .Rows(0)("SKONTO1").ToString
                ucnSkontoTage2.Value = .Rows(0)("SKONTOTAGE2").ToString
                ucnSkonto2.Value = .Rows(0)("SKONTO2").ToString
                ' The derived dates are recomputed here from the copied day counts, using the same
                ' invoice-date rule as the ValueChanged handlers.
                If ucnSkontoTage1.Value <> "" And ucdDatumRech.Value <> "" Then
                    ucdDatumSkonto1.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnSkontoTage1.Value), ucdDatumRech.ValueDate)
                Else
                    ucdDatumSkonto1.Value = ""
                End If
                If ucnSkontoTage2.Value <> "" And ucdDatumRech.Value <> "" Then
                    ucdDatumSkonto2.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnSkontoTage2.Value), ucdDatumRech.ValueDate)
                Else
                    ucdDatumSkonto2.Value = ""
                End If
                If ucnNettoTage.Value <> "" And ucdDatumRech.Value <> "" Then
                    ucdDatumNetto.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnNettoTage.Value), ucdDatumRech.ValueDate)
                Else
                    ucdDatumNetto.Value = ""
                End If
            End With
        End If
        ' Locks are set even when no preset was picked, so they always match the current skonto
        ' day fields.
        ucnSkonto1.ValueLock = ucnSkontoTage1.Value = ""
        ucnSkonto2.ValueLock = ucnSkontoTage2.Value = ""
    End Sub

    ''' <summary>
    ''' Blocks switching between net and gross on a saved header that already has ANGEBOT_WAREN
    ''' rows; new headers can switch freely.
    ''' </summary>
    Private Sub uchNettoBrutto_ValueChanged() Handles uchNettoBrutto.ValueChanged
        ' IstNetto maps to list ID 1 (net) or 2 (gross), matching the list built in ValueData.
        If Not bolNew AndAlso uchNettoBrutto.ValueID <> If(IstNetto, 1, 2) Then
            If C_Data.Table("SELECT ID FROM ANGEBOT_WAREN WHERE ID_ANGEBOT_KOPF =" & ID_Kopf).Rows.Count > 0 Then
                C_MssgBox.Meldung("FE-AN-07", ucMssgBoxTyp.Achtung, "", "")
                ' Restores ValueID, Value and ValueLong together so the control shows the stored
                ' mode consistently again.
                uchNettoBrutto.ValueID = If(IstNetto, 1, 2)
                uchNettoBrutto.Value = If(uchNettoBrutto.ValueID = 1, Strings.Left(ColString("823"), 1), Strings.Left(ColString("824"), 1))
                uchNettoBrutto.ValueLong = If(uchNettoBrutto.ValueID = 1, ColString("823"), ColString("824"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes SKONTO_HOLZ to the database at once, storing 0 when checked and 1 when unchecked. The
    ''' bolLoad guard stops this write while the page is loading.
    ''' </summary>
    Private Sub btsiSkontoHolz_CheckedChanged(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btsiSkontoHolz.CheckedChanged
        If Not bolLoad Then
            C_Layout.ExecuteFormatSQL("ANGEBOT_KOPF", "ID", ID_Kopf,
                                     New Object(,) _
                                     {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                      {"DATUM_ANDERUNG", "GETDATE()"},
                                      {"SKONTO_HOLZ", IIf(btsiSkontoHolz.Checked, 0, 1)}})
        End If
    End Sub

    ''' <summary>
    ''' Same immediate write for SKONTO_WAREN, also with 0 for checked and 1 for unchecked.
    ''' </summary>
    Private Sub btsiSkontoWaren_CheckedChanged(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btsiSkontoWaren.CheckedChanged
        If Not bolLoad Then
            C_Layout.ExecuteFormatSQL("ANGEBOT_KOPF", "ID", ID_Kopf,
                                      New Object(,) _
                                      {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                       {"DATUM_ANDERUNG", "GETDATE()"},
                                       {"SKONTO_WAREN", IIf(btsiSkontoWaren.Checked, 0, 1)}})
        End If
    End Sub

    '3  Next Step (Save and Next)
    Private Sub ucAngebotKopf_edit_OnGoNextStepWizard() Handles Me.OnGoNextStepWizard
        ' The flag is True only while the save click runs, so code that reads it during that save
        ' sees a wizard-driven save.
        bolGoNextStepWizard = True

        bbiSpeichern.PerformClick()
        bolGoNextStepWizard = False

    End Sub

    Private Sub uchAuftrag_Kopf_ValueChanged() Handles uchAuftrag_Kopf.ValueChanged

    End Sub

    ''' <summary>
    ''' Lists only open orders, those with DATUM_ABSCHLIESEN still NULL. The ACL filter uses the ACL
    ''' currently selected in uchACL, not the one stored on the header.
    ''' </summary>
    Private Sub uchAuftrag_Kopf_ValueDataSource() Handles uchAuftrag_Kopf.ValueDataSource
        Dim SQL As String = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG FROM AUFTRAG_KOPF WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " &
                C_Selection.ACL("AUFTRAG_KOPF", uchACL.ValueID) &
                " ORDER BY AUFTRAG_KOPF.NUMMER"

        C_Comm.uchSQL(uchAuftrag_Kopf, SQL)

    End Sub


End Class
