' Runs a multi-step wizard that creates one RECH_KOPF record and fills it in page by page, either
' from scratch or as a copy of an existing record. StartWizard creates the record and picks the
' first step from retAction1. Each NextStep call runs the step numbered intForm, which sets
' intmove. Afterwards the method either advances intForm by intmove or, for 0 and 99, deletes the
' record and closes the form. FinishWizard runs the closing calculations, and AddButons and
' OnCustomButtonClick must use the same tag strings for the page header buttons.
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio
Imports WfpSVGImageGallery

''' <summary>
''' The step state used here (retAction1, intForm, intmove, maxMove, IdKopf, StartOverAddress,
''' Finished) comes from C_WizardBase; this class only reads and sets it through the overrides
''' below.
''' </summary>
Public Class C_WizardRechnung
    Inherits C_WizardBase

    ''' <summary>
    ''' The form that receives every page added by the steps; it is closed both after a delete and
    ''' after FinishWizard.
    ''' </summary>
    Private WizardForm As F_VermWizzard
    ''' <summary>
    ''' The ID of the T_KAT_ADRESS row whose TYP equals typAdrKat, or 0 when no row matches. It is
    ''' passed to the insert procedure and to SetZusTextStandard.
    ''' </summary>
    Private ReadOnly IdTkatAdress As Integer
    Private ReadOnly typAdrKat As String
    ''' <summary>
    ''' Localized texts keyed by the numeric ids given to LoadColString in the constructor, read
    ''' back as colString("728") and similar.
    ''' </summary>
    Private ReadOnly colString As Collection
    ''' <summary>
    ''' Nonzero switches to copy mode: StartWizard copies this record into the new one, and NextStep
    ''' takes the short path -1, 1, 2, 3, finishing inside step 3.
    ''' </summary>
    Private ReadOnly IdRechKopf_Source As Integer

    ''' <summary>
    ''' Values of retAction1; the Select blocks in StartWizard, NextStep and FinishWizard branch on
    ''' them to decide which steps do work.
    ''' </summary>
    Public Const New_HolzRechnung As Integer = 1
    Public Const New_ArtikelRechnung As Integer = 2
    Public Const New_HolzArtikelRechnung As Integer = 3
    Public Const New_AbschlagsZahlRechnung As Integer = 4

    ''' <summary>
    ''' The only type that StartWizard sends straight to step 7, with maxMove 2.
    ''' </summary>
    Public Const New_FromAngebot As Integer = 5

    ''' <summary>
    ''' Values 20 to 22 share ArtikelRechnung's maxMove of 5 but take their own branches in steps 0,
    ''' 1, 4 and 6.
    ''' </summary>
    Public Const ArtikelRechnung_Waren As Integer = 20
    Public Const ArtikelRechnung_Lieferschein As Integer = 21
    Public Const ArtikelRechnung_Hab As Integer = 22

    ''' <summary>
    ''' Reads everything the steps need that does not change during the wizard; the record itself is
    ''' only created later by StartWizard.
    ''' </summary>
    Public Sub New(pWizardForm As F_VermWizzard, pTypAdrKat As String, pIdRechKopf_Source As Integer)
        ' Each number in the list becomes a key of colString; a text used in the steps must have
        ' its id in this list.
        colString = C_Loc.LoadColString(0, "2622,728,729,2623,2624,697,2625,2626,1179,839,2627,1101,1977,1124,5174,5175,5296,5298", "")

        typAdrKat = pTypAdrKat
        WizardForm = pWizardForm
        IdRechKopf_Source = pIdRechKopf_Source

        ' Single quotes in the type are doubled before the value is placed in the SQL literal. For
        ' example, a'b becomes 'a''b'.
        Dim dt As DataTable = C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE TYP='" + Replace(pTypAdrKat, "'", "''") + "'")

        ' When no category matches, IdTkatAdress stays 0 and that 0 is passed on to
        ' wfp_RECH_KOPF_INS.
        If dt.Rows.Count = 0 Then
            IdTkatAdress = 0
        Else
            IdTkatAdress = CType(dt.Rows(0).Item("ID"), Integer)
        End If

        dt = Nothing

    End Sub

    ''' <summary>
    ''' NextStep calls this several times. The IdKopf = 0 checks make sure only the first call
    ''' creates a record, while the step and maxMove assignments run again on every call without a
    ''' source.
    ''' </summary>
    Public Overrides Sub StartWizard()
        ' Without a source record, the type decides the first step and maxMove; with a source,
        ' both are left untouched and only the copy is made.
        If IdRechKopf_Source = 0 Then

            ' This first Select only filters. Types 0 and New_FromAngebot jump to step 7, the
            ' listed types fall through unchanged, and any other value leaves before a record is
            ' created.
            Select Case retAction1
                Case 0, C_WizardRechnung.New_FromAngebot
                    intForm = 7
                Case C_WizardRechnung.New_HolzRechnung, C_WizardRechnung.New_ArtikelRechnung,
                     C_WizardRechnung.New_HolzArtikelRechnung, C_WizardRechnung.New_AbschlagsZahlRechnung,
                     C_WizardRechnung.ArtikelRechnung_Waren, C_WizardRechnung.ArtikelRechnung_Lieferschein,
                     C_WizardRechnung.ArtikelRechnung_Hab
                Case Else
                    Exit Sub
            End Select

            ' maxMove per type, for example 6 for New_HolzRechnung and -1 for 0. Values 20 to 22
            ' share the value of New_ArtikelRechnung.
            Select Case retAction1
                Case 0
                    maxMove = -1
                Case C_WizardRechnung.New_HolzRechnung
                    maxMove = 6
                Case C_WizardRechnung.New_ArtikelRechnung, C_WizardRechnung.ArtikelRechnung_Waren, C_WizardRechnung.ArtikelRechnung_Lieferschein,
                     C_WizardRechnung.ArtikelRechnung_Hab
                    maxMove = 5
                Case C_WizardRechnung.New_HolzArtikelRechnung
                    maxMove = 8
                Case C_WizardRechnung.New_AbschlagsZahlRechnung
                    maxMove = 4
                Case C_WizardRechnung.New_FromAngebot
                    maxMove = 2
            End Select

            ' The guard keeps repeated calls from inserting a second header for the same wizard
            ' run.
            If IdKopf = 0 Then

                Dim sql As String = "wfp_RECH_KOPF_INS"
                Dim Parameters As Microsoft.Data.SqlClient.SqlParameter() = {C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                  C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                  C_Data.ParBindInt32("ID_T_KAT_ADRESS", IdTkatAdress)}

                ' The procedure returns the new header ID in the first column of the first row;
                ' that ID is used by every later step.
                IdKopf = C_Data.Table(sql, Parameters).Rows(0)(0)
                ' The two flags are set right after the insert, so every later step already sees
                ' the record as an Abschlagszahlung.
                If retAction1 = C_WizardRechnung.New_AbschlagsZahlRechnung Then
                    C_Data.ExecuteSQL("UPDATE RECH_KOPF SET IST_ABSCHLAGSZAHLUNG =1,IST_NETTO=1 WHERE ID = " + CStr(IdKopf))
                End If
            End If
        Else
            ' In copy mode the new header is created the same way and then filled from
            ' IdRechKopf_Source.
            If IdKopf = 0 Then
                Dim sql As String = "wfp_RECH_KOPF_INS"
                Dim Parameters As Microsoft.Data.SqlClient.SqlParameter() = {C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                  C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                  C_Data.ParBindInt32("ID_T_KAT_ADRESS", IdTkatAdress)}

                IdKopf = C_Data.Table(sql, Parameters).Rows(0)(0)
                ' The last argument is True only for New_ArtikelRechnung.
                C_Rech.CopyRech(IdRechKopf_Source, IdKopf, retAction1 = C_WizardRechnung.New_ArtikelRechnung)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the step in intForm and sets intmove. The Select at the end applies intmove unless a
    ''' branch left early with Exit Function or GoTo Exit_Function; those branches set intForm
    ''' themselves.
    ''' </summary>
    Public Overrides Function NextStep() As Boolean
        ' The return value only tells the caller whether a page or action was shown; branches set
        ' it to True or False before leaving.
        NextStep = False
        ' intmove is never reset at the start. A step branch that does not assign it, such as step
        ' 4 for New_ArtikelRechnung, advances by the value left from the previous call.
        Select Case intForm
            ' Step -1 is the entry point. It creates the record through StartWizard and chooses
            ' the first real step.
            Case -1
                ' Copy mode: intForm becomes 0 and intmove 1, so the final Select moves on to step
                ' 1.
                If IdRechKopf_Source <> 0 Then
                    StartWizard()
                    StartOverAddress = False
                    intForm = 0
                    intmove = 1
                Else
                    Select Case retAction1
                        ' Adds the ucVermAuswahl page with mode 2 and stays on step 0 by jumping
                        ' past the intmove update.
                        Case C_WizardRechnung.New_HolzRechnung, C_WizardRechnung.New_HolzArtikelRechnung
                            WizardForm.AddPageToWizard(New ucVermAuswahl("RECH_KOPF", typAdrKat, 2), C_Loc.MeldungText("IN-G1-08{" & colString("2622") & "}"))
                            intForm = 0
                            ' For these types StartWizard does not change intForm, so the 0 set
                            ' just before stays.
                            StartWizard()
                            C_Rech.KopfNewUpd(IdKopf)
                            NextStep = True
                            GoTo Exit_Function
                        Case C_WizardRechnung.New_ArtikelRechnung
                            ' With a LOGISTIK licence an extra selection page (mode 3) is shown at
                            ' step 0. Without one, intmove 2 takes -1 to step 1 directly.
                            If C_SharedData.Lizenz("LOGISTIK") > 0 Then
                                WizardForm.AddPageToWizard(New ucVermAuswahl("RECH_KOPF", typAdrKat, 3),
                                           C_Loc.MeldungText("IN-G1-08{" & colString("1124") & "}"))
                                intForm = 0
                                StartWizard()
                                NextStep = True
                                GoTo Exit_Function
                            Else
                                intmove = 2
                                StartWizard()
                            End If
                        ' StartWizard already sets intForm to 7. Exit Function skips the intmove
                        ' update, so the wizard waits on step 7 and the stored intmove of 5 is not
                        ' used now.
                        Case C_WizardRechnung.New_FromAngebot
                            StartWizard()
                            intForm = 7
                            intmove = 5
                            NextStep = False
                            Exit Function
                        ' For the remaining types intmove 2 moves from -1 to step 1. For
                        ' retAction1 0, StartWizard first sets intForm to 7, so the result is step
                        ' 9.
                        Case Else
                            intmove = 2
                            StartWizard()
                    End Select
                End If
            ' Step 0: Lieferschein and Hab add their own ucVermAuswahl page (mode 4 or 5) and set
            ' intForm to 1 directly. Every other type just advances.
            Case 0
                Select Case retAction1
                    Case C_WizardRechnung.ArtikelRechnung_Lieferschein
                        WizardForm.AddPageToWizard(New ucVermAuswahl("RECH_KOPF", typAdrKat, 4),
                            C_Loc.MeldungText("IN-G1-08{" & colString("5174") & "}"))
                        intForm = 1
                        NextStep = True
                        Exit Function
                    Case C_WizardRechnung.ArtikelRechnung_Hab
                        WizardForm.AddPageToWizard(New ucVermAuswahl("RECH_KOPF", typAdrKat, 5),
                            C_Loc.MeldungText("IN-G1-08{" & colString("5296") & "}"))
                        intForm = 1
                        NextStep = True
                        Exit Function
                    Case Else
                        intmove = 1
                End Select
            ' Step 1: address selection in copy mode and after StartOverAddress; otherwise the
            ' content picked decides the address.
            Case 1
                If IdRechKopf_Source <> 0 Then

                    ' If the address dialog fails, intmove 0 deletes the record without asking. On
                    ' success the ucKunde summary page is added and marked complete.
                    If Not C_Rech.AuswahlAdr(False, IdKopf, "RECH_HDS", typAdrKat, C_Loc.MeldungText("IN-G1-08{" & colString("728") & "}")) Then
                        intmove = 0
                    Else
                        intmove = 1
                        NextStep = False
                        Dim ucKunde As New ucKunde With {.Caption = colString("728")}
                        WizardForm.AddPageToWizard(ucKunde, colString("2624") & " " & colString("728"), True)
                        ucKunde.Run(IdKopf, "RECH_KOPF")
                        ucKunde.Caption = colString("2624") & ": " & ucKunde.KundeName
                        ucKunde.OnWizzardStepCompleted(ucKunde, True)
                    End If
                ElseIf StartOverAddress Then
                    If Not C_Rech.AuswahlAdr(False, IdKopf, "RECH_HDS", typAdrKat, C_Loc.MeldungText("IN-G1-08{" & colString("728") & "}")) Then
                        intmove = 0
                    Else
                        intmove = 1
                        NextStep = False

                        Dim ucKunde As New ucKunde
                        WizardForm.AddPageToWizard(ucKunde, colString("2624") & " " & colString("728"), True)
                        ucKunde.Run(IdKopf, "RECH_KOPF")
                        ucKunde.Caption = colString("2624") & ":  " & ucKunde.KundeName
                        ucKunde.OnWizzardStepCompleted(ucKunde, True)
                    End If
                Else
                    Select Case retAction1

                        ' Opens the LFS_RECH_WAREN dialog. A cancel gives intmove 99, which asks
                        ' the user before deleting.
                        Case C_WizardRechnung.ArtikelRechnung_Lieferschein
                            If Not StartOverAddress Then
                                Dim ivb_rb As New F_IZ_Ribb
                                Dim ok As Boolean = ivb_rb.RunMDI("LFS_RECH_WAREN", IdKopf, False, colString("5175"))
                                ivb_rb.Dispose()
                                If ok Then
                                    ' Collects the distinct ID_ADR values behind the chosen rows,
                                    ' with NULLs filtered in SQL.
                                    Dim dt2 As DataTable = C_Data.Table("SELECT LIEFERSCHEIN_WAREN.ID_ADR FROM RECH_KOPF INNER JOIN RECH_WAREN ON RECH_WAREN.ID_RECH_KOPF = RECH_KOPF.ID INNER JOIN LIEFERSCHEIN_WAREN ON LIEFERSCHEIN_WAREN.ID_RECH_WAREN = RECH_WAREN.ID WHERE LIEFERSCHEIN_WAREN.ID_ADR IS NOT NULL AND RECH_KOPF.ID = " + CStr(IdKopf) + " GROUP BY LIEFERSCHEIN_WAREN.ID_ADR")
                                    ' With exactly one address it is written to ID_ADR_KU and
                                    ' intmove 2 skips the address step. With none or several,
                                    ' intmove 1 leads to step 2, where the user picks one.
                                    If dt2.Rows.Count = 1 Then
                                        C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_ADR_KU = " & dt2.Rows(0)!ID_ADR & " WHERE ID = " & IdKopf)
                                        Dim ucKunde As New ucKunde
                                        WizardForm.AddPageToWizard(ucKunde, colString("2624") & " " & colString("728"), True)
                                        ucKunde.Run(IdKopf, "RECH_KOPF")
                                        ucKunde.Caption = colString("2624") & ":  " & ucKunde.KundeName
                                        ucKunde.OnWizzardStepCompleted(ucKunde, True)
                                        intmove = 2
                                    Else
                                        intmove = 1
                                    End If
                                    dt2 = Nothing
                                Else
                                    intmove = 99
                                End If
                            Else
                                intmove = 1
                            End If
                        Case C_WizardRechnung.ArtikelRechnung_Hab
                            If StartOverAddress Then
                                intmove = 1
                            Else
                                Dim ivb_rb As New F_IZ_Ribb
                                Dim ok As Boolean = ivb_rb.RunMDI("RECH_HW", IdKopf, False, colString("5298"))
                                ivb_rb.Dispose()
                                If ok Then
                                    ' Unlike the Lieferschein query, this one keeps NULL
                                    ' addresses. The IsDBNull check below therefore treats a
                                    ' single NULL group like having no address.
                                    Dim dt As DataTable = C_Data.Table("SELECT HAB_WAREN_RECH_DATA.ID_ADR FROM RECH_KOPF INNER JOIN RECH_WAREN ON RECH_WAREN.ID_RECH_KOPF = RECH_KOPF.ID INNER JOIN HAB_WAREN_RECH_DATA ON HAB_WAREN_RECH_DATA.ID_RECH_WAREN = RECH_WAREN.ID WHERE RECH_KOPF.ID = " + CStr(IdKopf) + " GROUP BY HAB_WAREN_RECH_DATA.ID_ADR")
                                    If dt.Rows.Count = 1 AndAlso Not IsDBNull(dt.Rows(0)!ID_ADR) Then
                                        C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_ADR_KU = " & dt.Rows(0)!ID_ADR & " WHERE ID = " & IdKopf)
                                        Dim ucKunde As New ucKunde
                                        WizardForm.AddPageToWizard(ucKunde, colString("2624") & " " & colString("728"), True)
                                        ucKunde.Run(IdKopf, "RECH_KOPF")
                                        ucKunde.Caption = colString("2624") & ":  " & ucKunde.KundeName
                                        ucKunde.OnWizzardStepCompleted(ucKunde, True)
                                        intmove = 2
                                    Else
                                        intmove = 1
                                    End If
                                    dt = Nothing
                                Else
                                    intmove = 99
                                End If
                            End If
                        Case Else
                            ' Every other type starts with the Holz selection. A cancel gives
                            ' intmove 99.
                            If C_Rech.ShowHolz(Me.WizardForm, IdKopf, C_Loc.MeldungText("IN-G1-08{" & colString("2623") & "}")) Then
                                intmove = 1
                                NextStep = False
                                ' Distinct non-NULL addresses from HAB_RECH_DATA for the Holz rows
                                ' of this record, matched on the same T_KAT_ADRESS category.
                                Dim dt As DataTable = C_Data.Table("SELECT HAB_RECH_DATA.ID_ADR FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_ADR IS NOT NULL WHERE RECH_KOPF.ID = " + CStr(IdKopf) + " GROUP BY HAB_RECH_DATA.ID_ADR")
                                If dt.Rows.Count = 1 Then
                                    ' Sets the customer and IST_ELDAT_ERHALTEN from ADR in one
                                    ' statement. ISNULL turns a missing BELEG_ELDAT_ERHALTEN into
                                    ' 0, and the "0" prefix keeps the ID numeric, so 57 becomes
                                    ' 057.
                                    C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_ADR_KU = ADR.ID  ,IST_ELDAT_ERHALTEN =  ISNULL(ADR.BELEG_ELDAT_ERHALTEN,0)  FROM RECH_KOPF  LEFT JOIN ADR on ADR.ID = 0" + dt.Rows(0).Item("ID_ADR").ToString + " WHERE RECH_KOPF.ID = " + CStr(IdKopf))
                                    intmove = 2
                                ElseIf dt.Rows.Count > 1 Then
                                    Dim s As String = ""
                                    For i As Integer = 0 To dt.Rows.Count - 1
                                        s = s & IIf(s = "", "", ",") & dt.Rows(i).Item("ID_ADR").ToString
                                    Next
                                    If Not C_Rech.AuswahlAdr(False, IdKopf, "", typAdrKat, C_Loc.MeldungText("IN-G1-08{" & colString("728") & "}"), s) Then
                                        intmove = 0
                                    Else
                                        intmove = 2
                                        NextStep = False
                                        Dim ucKunde As New ucKunde
                                        WizardForm.AddPageToWizard(ucKunde, colString("2624") & " " & colString("728"), True)
                                        ucKunde.Run(IdKopf, "RECH_KOPF")
                                        ucKunde.Caption = colString("2624") & ":  " & ucKunde.KundeName
                                        ucKunde.OnWizzardStepCompleted(ucKunde, True)
                                    End If
                                End If
                                dt = Nothing
                                ' Once a single customer is known (intmove 2), that customer is
                                ' checked for IST_KLEINMENGEN before anything else.
                                If intmove = 2 Then
                                    Dim KleinkundeVer As Integer = 0
                                    Dim dtr As DataTable = C_Data.Table("SELECT ID_ADR_KU,ID_KLEINKUNDE_VERM FROM RECH_KOPF WHERE ID = " + CStr(IdKopf))
                                    ' The "0" prefix turns a NULL column (empty text) into 0. For
                                    ' example, 15 is read as "015", which gives 15.
                                    KleinkundeVer = CInt("0" + dtr.Rows(0).Item("ID_KLEINKUNDE_VERM").ToString)
                                    dtr = Nothing
                                    dt = C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE IST_KLEINMENGEN = 1 AND ID IN (SELECT ID_ADR_KU FROM RECH_KOPF WHERE ID = " + CStr(IdKopf) + ")")
                                    ' The dialog opens only when the customer row has
                                    ' IST_KLEINMENGEN = 1. It then writes KleinkundeVer back, with
                                    ' 0 stored as NULL. A cancel gives intmove 99.
                                    If dt.Rows.Count = 1 Then
                                        Dim KleinkundeAuswahl As New F_KleinKunde_Auswahl()
                                        Dim rc As Boolean = KleinkundeAuswahl.Run(False, KleinkundeVer, dt.Rows(0)!KURZBEZEICHNUNG, "Bitte wählen Sie Kleinkunde", C_SharedData.ID_ACL)
                                        If rc Then
                                            C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_KLEINKUNDE_VERM = " & IIf(KleinkundeVer = 0, "NULL", KleinkundeVer) & " WHERE RECH_KOPF.ID =0" & IdKopf)
                                        Else
                                            intmove = 99
                                        End If
                                    End If
                                    dt = Nothing
                                End If

                                ' If exactly one contract is linked through the Holz rows, it is
                                ' stored, prefilled and priced. intmove 3 then skips both the
                                ' address step 2 and the contract step 3, landing on step 4.
                                If intmove = 2 Then
                                    dt = C_Data.Table("SELECT HAB_RECH_DATA.ID_VERTRAG_KOPF FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL WHERE RECH_KOPF.ID = " + CStr(IdKopf) + " GROUP BY HAB_RECH_DATA.ID_VERTRAG_KOPF")
                                    If dt.Rows.Count = 1 Then
                                        C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_VERTRAG_KOPF = " & dt.Rows(0).Item("ID_VERTRAG_KOPF") & " WHERE ID = " & IdKopf)
                                        Call C_Rech.PrefilFromVertrag(IdKopf)
                                        C_Rech.SetVertragPreise(Me.WizardForm, IdKopf, True, False)
                                        intmove = 3
                                    End If
                                    dt = Nothing
                                End If

                                ' The ucHolz_info summary page is added on every path through this
                                ' successful Holz branch, after intmove has been settled.
                                Dim ucHolz_info As New ucHolz_info With {.Caption = colString("2623")}
                                WizardForm.AddPageToWizard(ucHolz_info, colString("2624") & " " & colString("2623"), True)
                                ucHolz_info.Run(IdKopf, False)
                                ucHolz_info.Caption = colString("2623")
                                ucHolz_info.OnWizzardStepCompleted(ucHolz_info, True)
                            Else
                                intmove = 99
                            End If
                    End Select
                End If
            ' Step 2: in copy mode the header edit page is shown. After StartOverAddress the
            ' contract is chosen; otherwise the address is chosen.
            Case 2
                If IdRechKopf_Source <> 0 Then
                    NextStep = True

                    Dim ucKopf As New ucKopf_edit(True) With {.Caption = colString("697")}
                    WizardForm.AddPageToWizard(ucKopf, colString("697") & " " & colString("2625"))
                    ucKopf.Run(IdKopf, False, True, True, True)
                    intmove = 1
                ElseIf StartOverAddress Then
                    Dim ok As Boolean = False
                    Select Case retAction1
                        ' New_AbschlagsZahlRechnung has no contract selection. ok stays False, so
                        ' intmove keeps its earlier value.
                        Case C_WizardRechnung.New_AbschlagsZahlRechnung

                        Case C_WizardRechnung.New_ArtikelRechnung
                            ' The third argument is True only for New_ArtikelRechnung. A cancel
                            ' gives intmove 99.
                            If Not C_Rech.AuswahlVertrag(Me.WizardForm, IdKopf, True, C_Loc.MeldungText("IN-G1-08{" & colString("729") & "}")) Then
                                intmove = 99
                            Else
                                ok = True
                            End If
                        Case Else
                            If Not C_Rech.AuswahlVertrag(Me.WizardForm, IdKopf, False, C_Loc.MeldungText("IN-G1-08{" & colString("729") & "}")) Then
                                intmove = 99
                            Else
                                ok = True
                            End If
                    End Select

                    If ok Then

                        intmove = 1
                        ' The ucVertrag_info page is added only when GetVertragID returns a
                        ' positive ID.
                        Dim VertragId As Integer = C_Rech.GetVertragID(IdKopf)
                        If VertragId > 0 Then
                            NextStep = False
                            Dim ucVertrag_info As New ucVertrag_info With {.Caption = colString("729")}
                            WizardForm.AddPageToWizard(ucVertrag_info, colString("2624") & " " & colString("729"), True)
                            ucVertrag_info.Run(VertragId)
                            ucVertrag_info.Caption = colString("729")
                            ucVertrag_info.OnWizzardStepCompleted(ucVertrag_info, True)
                        End If
                    End If
                Else
                    If Not C_Rech.AuswahlAdr(False, IdKopf, "RECH_HDS", typAdrKat, C_Loc.MeldungText("IN-G1-08{" & colString("728") & "}")) Then
                        intmove = 0
                    Else
                        intmove = 1
                        NextStep = False
                        Dim ucKunde As New ucKunde With {.Caption = colString("728")}
                        WizardForm.AddPageToWizard(ucKunde, colString("2624") & " " & colString("728"), True)
                        ucKunde.Run(IdKopf, "RECH_KOPF")
                        ucKunde.Caption = colString("2624") & ": " & ucKunde.KundeName
                        ucKunde.OnWizzardStepCompleted(ucKunde, True)
                    End If
                End If

            ' Step 3: in copy mode the Waren dialog runs and the wizard finishes here. After
            ' StartOverAddress the header edit page is shown; otherwise the contract is chosen.
            Case 3
                If IdRechKopf_Source <> 0 Then
                    Dim F_Rech_Waren As New F_Rech_Waren()
                    If Not F_Rech_Waren.Run("RECH_KOPF", IdKopf, False, False, colString("839") & " " & colString("2625")) Then
                        intmove = 99
                    Else
                        NextStep = True
                        ' FinishWizard closes the form. The Select at the end still runs with
                        ' intmove 1.
                        FinishWizard()
                    End If
                    ' The Waren form is disposed whatever Run returned.
                    F_Rech_Waren.Dispose()
                ElseIf StartOverAddress Then
                    NextStep = True
                    C_Rech.KopfNewUpd(IdKopf)
                    Dim ucKopf As New ucKopf_edit(True) With {.Caption = colString("697")}
                    WizardForm.AddPageToWizard(ucKopf, colString("697") & " " & colString("2625"))
                    ' This passes False as the last argument, while the copy-mode header page in
                    ' step 2 passes True.
                    ucKopf.Run(IdKopf, False, True, True, False)
                    intmove = 1
                Else
                    If Not C_Rech.AuswahlVertrag(Me.WizardForm, IdKopf, False, C_Loc.MeldungText("IN-G1-08{" & colString("729") & "}")) Then
                        intmove = 99
                    Else
                        intmove = 1
                        Dim VertragId As Integer = C_Rech.GetVertragID(IdKopf)
                        If VertragId > 0 Then
                            Dim ucVertrag_info As New ucVertrag_info With {.Caption = colString("729")}
                            WizardForm.AddPageToWizard(ucVertrag_info, colString("2624") & " " & colString("729"), True)
                            ucVertrag_info.Run(VertragId)
                            ucVertrag_info.Caption = colString("729")
                            ucVertrag_info.OnWizzardStepCompleted(ucVertrag_info, True)
                            NextStep = False
                        End If
                    End If
                End If
            ' Step 4 depends on the type: Holz types either edit the Holz data or show the header;
            ' Lieferschein and Hab show the header.
            Case 4
                Select Case retAction1
                    Case C_WizardRechnung.New_HolzRechnung, C_WizardRechnung.New_HolzArtikelRechnung
                        If StartOverAddress Then
                            If C_Rech.ShowHolz(Me.WizardForm, IdKopf, C_Loc.MeldungText("IN-G1-08{" & colString("2623") & "}")) Then
                                intmove = 1
                                NextStep = True
                                Dim ucHolz As New ucHolz_edit(True) With {.Caption = colString("2623")}
                                WizardForm.AddPageToWizard(ucHolz, colString("2626") & " " & colString("2625"))
                                ucHolz.Run(IdKopf, False, True)
                                ucHolz.Caption = colString("2623")
                            Else
                                intmove = 99
                            End If
                        Else
                            intmove = 1
                            NextStep = True
                            C_Rech.KopfNewUpd(IdKopf)

                            Dim ucKopf As New ucKopf_edit(True) With {.Caption = colString("697")}
                            WizardForm.AddPageToWizard(ucKopf, colString("697") & " " & colString("2625"))
                            ucKopf.Run(IdKopf, False, True, True, False)

                            Dim retr As Integer = 0

                            ' CONFIG_HOLZ is split on "|", and the third field, with a "0" prefix,
                            ' becomes retr. For example, a|b|3 gives 3; fewer than three fields or
                            ' an empty third field give 0.
                            Dim s() As String = C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID = " + CStr(IdKopf)).Rows(0)("CONFIG_HOLZ").ToString.Split("|")
                            If UBound(s) >= 2 Then
                                If Not IsNothing(s(2)) Then
                                    retr = CInt("0" + s(2).ToString)
                                End If
                            End If

                            C_Rech.SaveCol(IdKopf, True, retr)
                        End If

                    ' New_ArtikelRechnung and New_AbschlagsZahlRechnung do nothing at step 4 and
                    ' advance by the intmove left from before.
                    Case C_WizardRechnung.New_ArtikelRechnung, C_WizardRechnung.New_AbschlagsZahlRechnung
                    Case C_WizardRechnung.ArtikelRechnung_Lieferschein, C_WizardRechnung.ArtikelRechnung_Hab
                        intmove = 1
                        If Not StartOverAddress Then
                            NextStep = True
                            C_Rech.KopfNewUpd(IdKopf)
                            Dim ucKopf As New ucKopf_edit(True) With {.Caption = colString("697")}
                            WizardForm.AddPageToWizard(ucKopf, colString("697") & " " & colString("2625"))
                            ucKopf.Run(IdKopf, False, True, True, False)
                        Else

                        End If
                End Select
            ' Step 5 only adds the ucHolz_edit page for Holz types outside the StartOverAddress
            ' path; every other case advances by the earlier intmove.
            Case 5
                Select Case retAction1
                    Case C_WizardRechnung.New_HolzRechnung, C_WizardRechnung.New_HolzArtikelRechnung
                        If Not StartOverAddress Then
                            NextStep = True
                            intmove = 1
                            Dim ucHolz As New ucHolz_edit(True) With {.Caption = colString("2623")}
                            WizardForm.AddPageToWizard(ucHolz, colString("2626") & " " & colString("2625"))
                            ucHolz.Run(IdKopf, False, True)
                            ucHolz.Caption = colString("2626")
                        Else

                        End If
                    Case Else

                End Select
            ' Step 6 opens the Waren dialog for the listed types. After StartOverAddress,
            ' Lieferschein and Hab re-run their selection dialogs.
            Case 6
                Select Case retAction1
                    Case C_WizardRechnung.New_ArtikelRechnung, C_WizardRechnung.New_HolzArtikelRechnung, C_WizardRechnung.New_AbschlagsZahlRechnung,
                         C_WizardRechnung.ArtikelRechnung_Waren
                        Dim F_Rech_Waren As New F_Rech_Waren()
                        If Not F_Rech_Waren.Run("RECH_KOPF", IdKopf, False, False, colString("839") & " " & colString("2625")) Then
                            intmove = 99
                        Else
                            intmove = 1
                        End If
                        F_Rech_Waren.Dispose()
                    Case C_WizardRechnung.ArtikelRechnung_Lieferschein
                        If StartOverAddress Then
                            Dim ivb_rb As New F_IZ_Ribb
                            Dim ok As Boolean = ivb_rb.RunMDI("LFS_RECH_WAREN", IdKopf, False, colString("5175"))
                            ivb_rb.Dispose()

                            If ok Then
                                intmove = 1
                            Else
                                intmove = 99
                            End If
                        Else
                            intmove = 1
                        End If
                    Case C_WizardRechnung.ArtikelRechnung_Hab

                        If StartOverAddress Then
                            Dim ivb_rb As New F_IZ_Ribb
                            Dim ok As Boolean = ivb_rb.RunMDI("RECH_HW", IdKopf, False, colString("5298"))
                            ivb_rb.Dispose()

                            If ok Then
                                intmove = 1
                            Else
                                intmove = 99
                            End If
                        Else
                            intmove = 1
                        End If
                End Select
            ' Step 7 is also where types 0 and New_FromAngebot begin. New_FromAngebot builds the
            ' record through CreateFromAngebot, and Holz-only records fall to Case Else.
            Case 7
                Select Case retAction1
                    Case C_WizardRechnung.New_FromAngebot
                        If Not C_Rech.CreateFromAngebot(Me.WizardForm, IdKopf, typAdrKat, C_Loc.MeldungText("IN-G1-08{" & colString("1179") & "}")) Then
                            intmove = 99
                        Else
                            intmove = 1
                        End If
                    Case C_WizardRechnung.New_ArtikelRechnung, C_WizardRechnung.New_HolzArtikelRechnung, C_WizardRechnung.New_AbschlagsZahlRechnung,
                         C_WizardRechnung.ArtikelRechnung_Waren, C_WizardRechnung.ArtikelRechnung_Lieferschein, C_WizardRechnung.ArtikelRechnung_Hab
                        If Not C_Rech.ArtikelSpalte(IdKopf, typAdrKat, C_Loc.MeldungText("IN-G1-08{" & colString("2627") & "}")) Then
                            intmove = 99
                        Else
                            intmove = 1
                        End If
                    Case Else
                        intmove = 1
                End Select
            ' Step 8 sets the standard additional texts for slots 1 and 2 for every listed type;
            ' New_AbschlagsZahlRechnung is not listed.
            Case 8
                Select Case retAction1
                    Case C_WizardRechnung.New_HolzRechnung, C_WizardRechnung.New_ArtikelRechnung,
                         C_WizardRechnung.New_HolzArtikelRechnung, C_WizardRechnung.New_FromAngebot,
                         C_WizardRechnung.ArtikelRechnung_Waren, C_WizardRechnung.ArtikelRechnung_Lieferschein,
                         C_WizardRechnung.ArtikelRechnung_Hab
                        C_Rech.SetZusTextStandard(IdKopf, IdTkatAdress, 1)
                        C_Rech.SetZusTextStandard(IdKopf, IdTkatAdress, 2)
                End Select
                intmove = 1
            ' Step 9 opens the Abschlagszahlung dialog only for the first three types. A cancel
            ' gives intmove 99.
            Case 9
                Select Case retAction1
                    Case C_WizardRechnung.New_HolzRechnung, C_WizardRechnung.New_ArtikelRechnung, C_WizardRechnung.New_HolzArtikelRechnung
                        If Not F_Abschlagszahlung.Run(IdKopf, False, colString("1977")) Then
                            intmove = 99
                        Else
                            intmove = 1
                        End If
                    Case Else
                        intmove = 1
                End Select
            ' Step 10 is the last step and always ends through FinishWizard.
            Case 10
                NextStep = True
                FinishWizard()
        End Select

        ' Applies the result of the step. 0 deletes without asking, 99 deletes only after the
        ' SI-RE-02 dialog is answered Yes, and any other value advances intForm.
        Select Case intmove
            Case 0, 99
                ' Thanks to OrElse, the dialog is shown only for 99.
                If intmove = 0 OrElse C_MssgBox.Meldung("SI-RE-02{}", ucMssgBoxTyp.Abbruch, "", "") = MsgBoxResult.Yes Then
                    ' Only when the delete succeeds are IdKopf cleared and the form closed.
                    ' Otherwise intForm is unchanged and the same step runs again on the next
                    ' call.
                    If C_Rech.delete(Me.WizardForm, IdKopf, False) Then
                        IdKopf = 0
                        NextStep = True
                        Me.WizardForm.Close()
                    End If
                End If

                Exit Function
            Case Else
                intForm += intmove
        End Select

Exit_Function:
    End Function

    ''' <summary>
    ''' Returns False and does nothing when no record exists. Otherwise it finalises the record and
    ''' closes the form.
    ''' </summary>
    Public Overrides Function FinishWizard() As Boolean
        FinishWizard = False
        If IdKopf <> 0 Then
            ' InsRechAbschlag is skipped for copies and for records that are themselves an
            ' Abschlagszahlung.
            If IdRechKopf_Source = 0 AndAlso retAction1 <> C_WizardRechnung.New_AbschlagsZahlRechnung Then
                C_Rech.InsRechAbschlag(IdKopf)
            End If
            ' MakeTaxes runs last, after every other change to the record.
            C_Rech.MakeTaxes(IdKopf)
            Finished = True
            FinishWizard = True
            Me.WizardForm.Close()
        End If
    End Function

    ''' <summary>
    ''' Handles the header buttons that AddButons registers. Each tag reruns a dialog and then
    ''' refreshes the current page, which is cast to the page type that carries that tag.
    ''' </summary>
    Public Overrides Sub OnCustomButtonClick(strButtonTag As String)
        Select Case strButtonTag
            Case "KUNDE"
                ' If address selection is cancelled, the page is left unchanged; unlike NextStep,
                ' nothing is deleted here.
                If Not C_Rech.AuswahlAdr(False, IdKopf, "RECH_HDS", typAdrKat, C_Loc.MeldungText("IN-G1-08{" & colString("728") & "}")) Then
                    Exit Sub
                End If
                ' With no current page, the new address is saved but nothing is refreshed.
                If Me.WizardForm.CurrentControl Is Nothing Then Exit Sub
                Dim WizardPage As ucKunde = CType(WizardForm.CurrentControl, ucKunde)
                WizardPage.Run(IdKopf, "RECH_KOPF")
                WizardPage.Caption = colString("2624") & " " & WizardPage.KundeName
                WizardPage.OnWizzardStepCompleted(WizardPage, True)
            Case "HOLZ"
                ' OrElse leaves the sub before the cast when the Holz dialog is cancelled or no
                ' page is current.
                If Not C_Rech.ShowHolz(Me.WizardForm, IdKopf, C_Loc.MeldungText("IN-G1-08{" & colString("2623") & "}")) OrElse Me.WizardForm.CurrentControl Is Nothing Then
                    Exit Sub
                End If
                Dim WizardPage As ucHolz_info = CType(Me.WizardForm.CurrentControl, ucHolz_info)
                WizardPage.Run(IdKopf, False)
            Case "HOLZEDIT"
                If Not C_Rech.ShowHolz(Me.WizardForm, IdKopf, C_Loc.MeldungText("IN-G1-08{" & colString("2623") & "}")) OrElse Me.WizardForm.CurrentControl Is Nothing Then
                    Exit Sub
                End If
                Dim WizardPage As ucHolz_edit = CType(Me.WizardForm.CurrentControl, ucHolz_edit)
                WizardPage.Run(IdKopf, False, False)
            Case "ARTIKEL"
                ' The Waren dialog runs first. The page is refreshed only when it returns True and
                ' a page is current.
                Dim F_Rech_Waren As New F_Rech_Waren()
                Dim ok As Boolean = F_Rech_Waren.Run("RECH_KOPF", IdKopf, False, False, colString("839") & " " & colString("2625"))
                F_Rech_Waren.Dispose()
                If ok Then
                    If Me.WizardForm.CurrentControl Is Nothing Then Exit Sub
                    Dim WizardPage As ucArtikel_edit = CType(Me.WizardForm.CurrentControl, ucArtikel_edit)
                    WizardPage.Run("RECH_KOPF", IdKopf, False)
                End If
        End Select


    End Sub


    ''' <summary>
    ''' Adds one header button to the page's group control, chosen by the first page type in the
    ''' chain that matches.
    ''' </summary>
    Public Overrides Sub AddButons(groupControl As DevExpress.XtraEditors.GroupControl, ucCntrl As BaseWizzardPage)
        ' IsAssignableFrom also matches subclasses of each page type, so a derived page gets the
        ' same button and tag.
        If GetType(ucKunde).IsAssignableFrom(ucCntrl.GetType()) Then
            Dim imageOptionsKunde As New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions With {.SvgImage = C_ResIconsSVG.GetImageByName("bo_mydetails")}
            ' The tag KUNDE passed here is the string OnCustomButtonClick matches. Renaming it on
            ' only one side would make the button do nothing.
            Dim btn As DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton = New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(colString("728"), True, imageOptionsKunde, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "KUNDE", -1)
            groupControl.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {btn})
        ElseIf GetType(ucHolz_info).IsAssignableFrom(ucCntrl.GetType()) Then
            Dim imageOptionsHolz As New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions With {.SvgImage = C_ResIconsSVG.GetImageByName("inserttablecells")}
            ' ucHolz_info and ucHolz_edit share caption and icon but use different tags, so the
            ' click handler casts to the right page type.
            Dim btn As DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton = New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(colString("2623"), True, imageOptionsHolz, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "HOLZ", -1)
            groupControl.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {btn})
        ElseIf GetType(ucHolz_edit).IsAssignableFrom(ucCntrl.GetType()) Then
            Dim imageOptionsHolz As New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions With {.SvgImage = C_ResIconsSVG.GetImageByName("inserttablecells")}
            Dim btn As DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton = New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(colString("2623"), True, imageOptionsHolz, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "HOLZEDIT", -1)
            groupControl.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {btn})
        ElseIf GetType(ucArtikel_edit).IsAssignableFrom(ucCntrl.GetType()) Then
            Dim imageOptionsArtikel As New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions With {.SvgImage = C_ResIconsSVG.GetImageByName("bo_order_item")}
            ' The ARTIKEL tag leads to the Waren dialog and a refresh of ucArtikel_edit in
            ' OnCustomButtonClick.
            Dim btn As DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton = New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(colString("839"), True, imageOptionsArtikel, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "ARTIKEL", -1)
            groupControl.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {btn})
        End If
    End Sub
End Class
