' Drives a multi-page wizard that creates an offer header record and then walks the user through
' customer, wood, contract, article and text steps, depending on the capture mode in retAction1.
' The constructor resolves the address category. StartWizard inserts the header, or copies a
' source document into it. Each NextStep call runs the dialog for the current intForm value and
' then adds intmove to intForm; an intmove of 0 or 99 deletes the unfinished header and closes the
' form instead. FinishWizard computes taxes and closes the form, while AddButons and
' OnCustomButtonClick are paired through button tags so that a page's header button re-runs the
' matching selection and refreshes that page.
Imports WfpSVGImageGallery
Imports System.Windows.Forms
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports MidetorAI
Imports MidetorLocCore
Imports LanviVo
Imports DorlaVex
Imports MidetorSVGImageGallery

''' <summary>
''' Wizzard für das erfassen von Angeboten
''' </summary>
Public Class C_WizardAngebot
    Inherits C_WizardBase

    ''' <summary>
    ''' Host form for the wizard: pages are added to it, the header buttons refresh its
    ''' CurrentControl, and it is closed on finish or cancel.
    ''' </summary>
    Dim WizardForm As F_VermWizzard
    ''' <summary>
    ''' Set once in the constructor. It is 0 when no category row matches typAdrKat, and that value
    ''' is passed unchanged to the header insert and the default text setup.
    ''' </summary>
    Private ReadOnly IdT_KatAdress As Integer
    Private ReadOnly typAdrKat As String
    ''' <summary>
    ''' Localized captions loaded once per instance and looked up below by key string; every key
    ''' used in this class must appear in this list or the lookup fails.
    ''' </summary>
    Private ReadOnly colString As Collection = C_Loc.LoadColString(0, "1911,2622,728,1936,2623,2624,1924,2625,2626,1179,1940,2627,1101", "")

    ''' <summary>
    ''' A nonzero value switches the whole wizard to copy mode: the header is filled from this
    ''' source, and NextStep takes its IdRechKopf_Source branches in steps -1, 1, 2 and 3.
    ''' </summary>
    Private ReadOnly IdRechKopf_Source As Integer

    ''' <summary>
    ''' Stores the form, the category type and the copy source, then resolves the category ID; no
    ''' header is written to the database here.
    ''' </summary>
    Public Sub New(pWizardForm As F_VermWizzard, pTypAdrKat As String, pIdRechKopf_Source As Integer)
        typAdrKat = pTypAdrKat
        WizardForm = pWizardForm
        IdRechKopf_Source = pIdRechKopf_Source

        ' Get Categorie
        Dim TblKatAdress As DataTable = C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE TYP='" & If(pTypAdrKat, "").Replace("'", "''") & "'")
        ' A Nothing type becomes an empty string and single quotes are doubled before
        ' concatenation. With no matching row the ID falls back to 0, and with several rows the
        ' first one is taken.
        If TblKatAdress.Rows.Count = 0 Then
            IdT_KatAdress = 0
        Else
            IdT_KatAdress = CInt(TblKatAdress.Rows(0).Item("ID"))
        End If
        ' Only drops the local reference; the table is not needed once the ID has been read.
        TblKatAdress = Nothing
    End Sub

    ''' <summary>
    ''' Startet den ersten Zusatzdialog des Wizzards
    ''' </summary>
    Public Overrides Sub StartWizard()
        ' Copy mode creates the header once and fills it from the source, then returns without
        ' touching intForm or maxMove.
        If IdRechKopf_Source <> 0 Then

            Dim strStmt As String

            ' A repeated call, such as the one NextStep makes from step -1, keeps the existing
            ' header instead of inserting a second one.
            If IdKopf <> 0 Then Exit Sub
            strStmt = "midetor_ANGEBOT_KOPF_INS"
            ' An array declared with upper bound 2 holds three parameters, at indices 0 to 2.
            Dim sqlParams(2) As SqlParameter
            sqlParams(0) = DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL)
            sqlParams(1) = DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User)
            sqlParams(2) = DorlaVex.C_Data.ParBindInt32("ID_T_KAT_ADRESS", IdT_KatAdress)
            ' The new header ID is read from the first row and column of the procedure's result;
            ' an empty result would throw on the next line.
            Dim dataTable As DataTable = DorlaVex.C_Data.Table(strStmt, sqlParams)
            IdKopf = CInt(dataTable.Rows(0)(0))

            ' The third argument is True only when retAction1 is 2.
            C_Angebot.CopyAngebot(IdRechKopf_Source, IdKopf, retAction1 = 2)
            Exit Sub
        End If

        ' Mode 0 moves intForm straight to 7. Modes 1 to 3 keep the current step, and any other
        ' value leaves without creating a header.
        Select Case retAction1
            Case 0
                intForm = 7
            Case 1, 2, 3
            Case Else
                Exit Sub
        End Select

        ' maxMove per mode: 0 gives -1, 1 gives 5, 2 gives 4 and 3 gives 7. This class only writes
        ' the value and never reads it.
        Select Case (retAction1)
            Case 0 'eigene Angebotserfassung

                maxMove = -1

            Case 1 'von Vertrag
                maxMove = 5

            Case 2 'von Bestellung
                maxMove = 4

            Case 3 'von Rechnung
                maxMove = 7

        End Select

        ' Insert Angebotskopf
        If IdKopf <> 0 Then Exit Sub
        ' This is the same insert as in the copy branch. It is skipped when a header already
        ' exists, so repeated starts reuse one IdKopf.
        Dim strStmt1 As String
        strStmt1 = "midetor_ANGEBOT_KOPF_INS"
        Dim sqlParams1(2) As SqlParameter
        sqlParams1(0) = DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL)
        sqlParams1(1) = DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User)
        sqlParams1(2) = DorlaVex.C_Data.ParBindInt32("ID_T_KAT_ADRESS", IdT_KatAdress)
        Dim dataTable1 As DataTable = DorlaVex.C_Data.Table(strStmt1, sqlParams1)

        IdKopf = CInt(dataTable1.Rows(0)(0))

    End Sub


    ''' <summary>
    ''' Wechsel des aktuell angezeigten Wizzart-Dialogs
    ''' </summary>
    Public Overrides Function NextStep() As Boolean
        ' The result defaults to False. Branches set it to True where they add an editable page or
        ' finish the wizard.
        NextStep = False
        ' intForm is the current step. Each branch runs its dialog and sets intmove, which the
        ' block at the end either adds to intForm or treats as a cancel (0 or 99).
        Select Case intForm
            Case -1 'Art wird festgelegt
                ' In copy mode, StartWizard creates and fills the header and StartOverAddress is
                ' cleared; intForm 0 plus intmove 1 makes the next step 1.
                If IdRechKopf_Source <> 0 Then
                    StartWizard()

                    StartOverAddress = False

                    intForm = 0
                    intmove = 1
                Else
                    ' Modes 1 and 3 add a selection page, set intForm to 0 and return True before
                    ' the final block, so intForm stays 0. Other modes set intmove to 2 first:
                    ' mode 2 goes from -1 to 1, while for mode 0 StartWizard sets intForm to 7, so
                    ' the final addition gives 9.
                    Select Case retAction1 'Art der Erfassung ---------------------------------------------------------------------
                        Case 1, 3
                            WizardForm.AddPageToWizard(New ucVermAuswahl("ANGEBOT_KOPF", typAdrKat, 2), C_Loc.MeldungText("IN-G1-08{" & colString("2622") & "}"))
                            intForm = 0
                            StartWizard()
                            Return True
                        Case Else
                            intmove = 2
                            StartWizard()
                    End Select
                End If
            ' Step 0 only advances to step 1.
            Case 0   'Vorhandene Daten
                intmove = 1
            Case 1   'Kunde hinzufügen ---------------------------------------------------------------------
                ' Copy mode and a restarted address entry use the same customer selection. A
                ' cancelled selection gives intmove 0, which deletes the header without asking.
                If IdRechKopf_Source <> 0 Then
                    If Not C_Angebot.AuswahlAdr(False, IdKopf, typAdrKat, C_Loc.MeldungText("IN-G1-08{" & colString("1911") & "}")) Then
                        intmove = 0
                    Else
                        intmove = 1
                        NextStep = False

                        ' The customer page is added, filled from the header, captioned with the
                        ' customer name and marked complete so the wizard can move on.
                        Dim ucCntrl As New ucKunde
                        WizardForm.AddPageToWizard(ucCntrl, colString("2624") & " " & colString("1911"), True)

                        ucCntrl.Run(IdKopf, "ANGEBOT_KOPF")
                        ucCntrl.Caption = colString("2624") & ":  " & ucCntrl.KundeName
                        ucCntrl.OnWizzardStepCompleted(ucCntrl, True)
                    End If
                ElseIf StartOverAddress Then
                    If Not C_Angebot.AuswahlAdr(False, IdKopf, typAdrKat, C_Loc.MeldungText("IN-G1-08{" & colString("1911") & "}")) Then
                        intmove = 0
                    Else
                        intmove = 1
                        NextStep = False

                        Dim ucCntrl As New ucKunde
                        WizardForm.AddPageToWizard(ucCntrl, colString("2624") & " " & colString("1911"), True)

                        ucCntrl.Run(IdKopf, "ANGEBOT_KOPF")
                        ucCntrl.Caption = colString("2624") & ":  " & ucCntrl.KundeName
                        ucCntrl.OnWizzardStepCompleted(ucCntrl, True)
                    End If
                Else
                    '******************************************************************************************
                    If C_Angebot.ShowHolz(WizardForm, IdKopf, C_Loc.MeldungText("IN-G1-08{" & colString("2623") & "}")) Then
                        ' After a confirmed wood selection the increment defaults to 1. The
                        ' lookups below can raise it so that the customer and contract selection
                        ' steps are skipped.
                        intmove = 1
                        NextStep = False

                        '===========================================================
                        ' Ist schon Kunde und evtl Vertrag für das Angebot bekannt
                        '===========================================================
                        '1.Fall es gibt schon eine Verladung und somit eine Rechnung
                        Dim CustTab As DataTable = C_Data.Table("SELECT HAB_RECH_DATA.ID_ADR FROM ANGEBOT_KOPF " &
                                                               "INNER JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID " &
                                                               "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = ANGEBOT_KOPF.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_HAB = ANGEBOT_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_ADR IS NOT NULL " &
                                                               "WHERE ANGEBOT_KOPF.ID = " & IdKopf & " " &
                                                               "GROUP BY HAB_RECH_DATA.ID_ADR")
                        ' When the billing rows of the selected wood hold exactly one distinct
                        ' address, that address becomes the customer and the increment becomes 2.
                        ' Zero or several addresses leave the choice to the user.
                        If CustTab.Rows.Count = 1 Then
                            C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET ID_ADR_KU = " & CustTab.Rows(0).Item("ID_ADR") & " WHERE ID = " & IdKopf)
                            intmove = 2
                        End If
                        CustTab = Nothing

                        ' The contract lookup runs only when the customer was derived. A single
                        ' distinct contract is stored, its prices are applied and the increment
                        ' becomes 3, so step 1 moves to 4.
                        If intmove = 2 Then

                            '2. Fall es exisitert noch kein Verkauf aber bereits ein Vertrag
                            Dim VertragTab As DataTable = C_Data.Table("SELECT HAB_RECH_DATA.ID_VERTRAG_KOPF FROM ANGEBOT_KOPF " &
                                                           "INNER JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID " &
                                                           "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = ANGEBOT_KOPF.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_HAB = ANGEBOT_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL " &
                                                           "WHERE ANGEBOT_KOPF.ID = " & IdKopf & " " &
                                                           "GROUP BY HAB_RECH_DATA.ID_VERTRAG_KOPF")
                            If VertragTab.Rows.Count = 1 Then
                                C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET ID_VERTRAG_KOPF = " & VertragTab.Rows(0).Item("ID_VERTRAG_KOPF") & " WHERE ID = " & IdKopf)
                                C_Angebot.SetVertragPreise(WizardForm, IdKopf, True)
                                intmove = 3
                            End If
                            VertragTab = Nothing
                        End If
                        ' The info page shows the selected wood and is marked complete whether or
                        ' not the customer and contract were derived.
                        Dim ucCntrl As New ucAngebotHolz_info With {.Caption = colString("2623")}
                        WizardForm.AddPageToWizard(ucCntrl, colString("2624") & " " & colString("2623"), True)

                        ucCntrl.Run(IdKopf, False)
                        ucCntrl.Caption = colString("2623")
                        ucCntrl.OnWizzardStepCompleted(ucCntrl, True)
                    Else
                        ' A cancelled wood selection gives 99, which asks for confirmation before
                        ' the header is deleted.
                        intmove = 99
                    End If

                    '******************************************************************************************
                End If
            Case 2  ' neue Hochladen
                ' In copy mode the header edit page follows the customer step, and intmove 1 leads
                ' to step 3.
                If IdRechKopf_Source <> 0 Then
                    NextStep = True
                    Dim ucCntrl As New ucAngebotKopf_edit(True) With {.Caption = colString("1924")}
                    WizardForm.AddPageToWizard(ucCntrl, colString("1924") & " " & colString("2625"))
                    ucCntrl.Run(IdKopf, False, True, True)
                    intmove = 1
                ElseIf StartOverAddress Then
                    ' In mode 2 no contract is reselected, and intmove keeps its previous value.
                    If retAction1 <> 2 Then   'muss doch nochmal den Vertrag auswählen

                        If Not C_Angebot.AuswahlVertrag(WizardForm, IdKopf, C_Loc.MeldungText("IN-G1-08{" & colString("1936") & "}")) Then
                            intmove = 99
                        Else
                            intmove = 1
                            ' The contract page appears only when the header has a contract ID
                            ' above 0; otherwise the step still advances by 1.
                            Dim IdKundenVertrag As Integer = C_Angebot.GetVertragID(IdKopf)
                            If IdKundenVertrag > 0 Then
                                NextStep = False
                                Dim ucCntrl As New ucVertrag_info With {.Caption = colString("1936")}
                                WizardForm.AddPageToWizard(ucCntrl, colString("2624") & " " & colString("1936"), True)

                                ucCntrl.Run(IdKundenVertrag)
                                ucCntrl.Caption = colString("1936")
                                ucCntrl.OnWizzardStepCompleted(ucCntrl, True)
                            End If
                        End If
                    End If

                Else     ' kunde auswählen ---------------------------------------------------------------------

                    '******************************************************************************************
                    If Not C_Angebot.AuswahlAdr(False, IdKopf, typAdrKat, C_Loc.MeldungText("IN-G1-08{" & colString("1911") & "}")) Then
                        ' In the normal flow, cancelling the customer choice gives 0 and deletes
                        ' the header without a question.
                        intmove = 0
                    Else
                        intmove = 1
                        NextStep = False

                        Dim ucCntrl As New ucKunde With {.Caption = colString("1911")}
                        WizardForm.AddPageToWizard(ucCntrl, colString("2624") & " " & colString("1911"), True)

                        ucCntrl.Run(IdKopf, "ANGEBOT_KOPF")
                        ucCntrl.Caption = colString("2624") & ": " & ucCntrl.KundeName
                        ucCntrl.OnWizzardStepCompleted(ucCntrl, True)
                    End If
                    '******************************************************************************************

                End If

            Case 3   'Kunde hinzufügen
                '******************************************************************************************
                If IdRechKopf_Source <> 0 Then

                    ' Copy mode ends here. When the article dialog is confirmed, FinishWizard
                    ' closes the form directly and intmove is left unchanged.
                    Dim dfrmAddress As New F_Rech_Waren
                    If Not dfrmAddress.Run("ANGEBOT_KOPF", IdKopf, False, False, colString("1940") & " " & colString("2625")) Then
                        intmove = 99
                    Else

                        NextStep = True

                        FinishWizard()

                    End If

                    ' The dialog is disposed after either outcome.
                    dfrmAddress.Dispose()

                    '******************************************************************************************
                ElseIf StartOverAddress Then
                    NextStep = True
                    Dim ucCntrl As New ucAngebotKopf_edit(True) With {.Caption = colString("1924")}
                    WizardForm.AddPageToWizard(ucCntrl, colString("1924") & " " & colString("2625"))
                    ucCntrl.Run(IdKopf, False, True, True)
                    intmove = 1
                Else

                    ' In the normal flow this is the contract selection, where cancelling gives 99
                    ' and so asks before the header is deleted.
                    If Not C_Angebot.AuswahlVertrag(WizardForm, IdKopf, C_Loc.MeldungText("IN-G1-08{" & colString("1936") & "}")) Then
                        intmove = 99
                    Else
                        intmove = 1
                        Dim IdKundenVertrag As Integer = C_Angebot.GetVertragID(IdKopf)
                        If IdKundenVertrag > 0 Then
                            NextStep = False
                            Dim ucCntrl As New ucVertrag_info With {.Caption = colString("1936")}
                            WizardForm.AddPageToWizard(ucCntrl, colString("2624") & " " & colString("1936"), True)

                            ucCntrl.Run(IdKundenVertrag)
                            ucCntrl.Caption = colString("1936")
                            ucCntrl.OnWizzardStepCompleted(ucCntrl, True)
                        End If
                    End If
                End If
            Case 4   ' Holzrechnungsdatne hinzufügen ---------------------------------------------------------------------
                ' Mode 2 does nothing in this step, so intmove keeps its last value.
                Select Case retAction1
                    Case 1, 3

                        ' '******************************************************************************************
                        If StartOverAddress Then

                            If C_Angebot.ShowHolz(WizardForm, IdKopf, C_Loc.MeldungText("IN-G1-08{" & colString("2623") & "}")) Then
                                intmove = 1
                                NextStep = True

                                Dim ucCntrl As New ucAngebotHolz_edit(True) With {.Caption = colString("2623")}
                                WizardForm.AddPageToWizard(ucCntrl, colString("2626") & " " & colString("2625"))

                                ucCntrl.Run(IdKopf, False, True)
                                ucCntrl.Caption = colString("2623")
                            Else
                                intmove = 99
                            End If
                        Else
                            intmove = 1
                            NextStep = True
                            Dim ucCntrl As New ucAngebotKopf_edit(True) With {.Caption = colString("1924")}
                            WizardForm.AddPageToWizard(ucCntrl, colString("1924") & " " & colString("2625"))
                            ucCntrl.Run(IdKopf, False, True, True)
                        End If
                    Case 2
                End Select
            Case 5  'Neue Erfassen---------------------------------------------------------------------
                '******************************************************************************************
                Select Case retAction1
                    Case 1, 3

                        ' The wood edit page is shown only when no address entry was restarted.
                        ' intmove is not set here, so the previous increment is reused.
                        If Not StartOverAddress Then
                            NextStep = True
                            Dim ucCntrl As New ucAngebotHolz_edit(True) With {.Caption = colString("2623")}
                            WizardForm.AddPageToWizard(ucCntrl, colString("2626") & " " & colString("2625"))

                            ucCntrl.Run(IdKopf, False, True)
                            ucCntrl.Caption = colString("2626")
                        Else
                            'Nichts.
                        End If
                End Select

            Case 6  ' Artikel hinzufügen---------------------------------------------------------------------
                '******************************************************************************************
                Select Case retAction1 'Art der Erfassung ---------------------------------------------------------------------
                    ' Modes 2 and 3 open the article dialog. On confirm, the article page is
                    ' filled before it is added to the form, unlike the other pages.
                    Case 2, 3
                        Dim dfrmAddress As New F_Rech_Waren
                        If Not dfrmAddress.Run("ANGEBOT_KOPF", IdKopf, False, False, colString("1940") & " " & colString("2625")) Then
                            intmove = 99
                        Else
                            intmove = 1
                            NextStep = False

                            Dim ucCntrl As New ucArtikel_edit With {.Caption = colString("1940")}
                            ucCntrl.Run("ANGEBOT_KOPF", IdKopf, False)
                            WizardForm.AddPageToWizard(ucCntrl, colString("1940") & " " & colString("2625"), True)

                            ucCntrl.Caption = colString("1940")
                            ucCntrl.OnWizzardStepCompleted(ucCntrl, True)
                        End If
                        ' The dialog is disposed in both outcomes.
                        dfrmAddress.Dispose()
                    Case Else
                End Select

            Case 7   'Aufgabe -----------------------------------------------------------------------
                '******************************************************************************************
                Select Case retAction1 'Art der Erfassung ---------------------------------------------------------------------
                    ' After the column choice, the current page is re-run to show the change.
                    ' DirectCast requires that page to be a ucArtikel_edit and throws for any
                    ' other page type.
                    Case 2, 3

                        'Spalte definieren
                        If Not C_Angebot.ArtikelSpalte(IdKopf, typAdrKat, C_Loc.MeldungText("IN-G1-08{" & colString("2627") & "}")) Then
                            intmove = 99
                        Else
                            If WizardForm.CurrentControl IsNot Nothing Then
                                DirectCast(WizardForm.CurrentControl, ucArtikel_edit).Run("ANGEBOT_KOPF", IdKopf, False)
                            End If
                            intmove = 1
                            NextStep = True
                        End If

                    Case Else
                        'wird übersrungen
                End Select
            Case 8   'Freitext-----------------------------------------------------------------------
                '******************************************************************************************
                Select Case retAction1 'Art der Erfassung ---------------------------------------------------------------------
                    ' Modes 1 and 3 receive the default additional texts for the header's
                    ' category, first with 1 and then with 2. Every mode then finishes the wizard.
                    Case 1, 3
                        C_Angebot.SetZusTextStandard(IdKopf, IdT_KatAdress, 1)
                        C_Angebot.SetZusTextStandard(IdKopf, IdT_KatAdress, 2)
                End Select
                NextStep = True
                FinishWizard()
        End Select

        'Reaktion auf Return 0 = Abbruch
        Select Case intmove
            ' A value of 0 deletes at once, while 99 first asks yes or no. Only a successful
            ' delete clears IdKopf, returns True and closes the form; otherwise intForm is left
            ' unchanged.
            Case 0, 99  'also Abbruch
                If intmove = 0 OrElse C_MssgBox.Meldung("SI-AN-02{}", ucMssgBoxTyp.btYesNo, "", "") = vbYes Then
                    If C_Angebot.delete(CStr(IdKopf), False) Then
                        IdKopf = 0
                        NextStep = True
                        WizardForm.Close()
                    End If
                End If
            ' Any other value, including 2 and 3 from a derived customer or contract, is added to
            ' intForm.
            Case Else   'also Weiter
                intForm += intmove
        End Select

    End Function

    ''' <summary>
    ''' Fertigstellung des Wizzard
    ''' </summary>
    Public Overrides Function FinishWizard() As Boolean

        ' Returns False without doing anything when no header exists, for example after a cancel
        ' has cleared IdKopf.
        FinishWizard = False

        If IdKopf = 0 Then Exit Function

        ' InsAbschlag runs only for headers that were not copied from a source, while MakeTaxes
        ' runs for both kinds.
        If IdRechKopf_Source = 0 Then
            C_Angebot.InsAbschlag(IdKopf)
        End If
        C_Angebot.MakeTaxes(IdKopf)
        ' Finished is set before the form closes.
        Finished = True
        FinishWizard = True
        WizardForm.Close()

    End Function

    ''' <summary>
    ''' Reaktion auf Buttons
    ''' </summary>
    Public Overrides Sub OnCustomButtonClick(ByVal strButtonTag As String)
        ' The tags match those set in AddButons. Each case re-runs a selection dialog and, if it
        ' is confirmed and a page is shown, refreshes that page.
        Select Case strButtonTag
            Case "KUNDE"
                'Kunde auswählen
                If Not C_Angebot.AuswahlAdr(False, IdKopf, typAdrKat, C_Loc.MeldungText("IN-G1-08{" & colString("1911") & "}")) Then Exit Sub
                If WizardForm.CurrentControl Is Nothing Then Exit Sub

                ' CType requires the current page to be a ucKunde; AddButons gives the KUNDE
                ' button only to pages of that type.
                Dim ucCntrl As ucKunde = CType(WizardForm.CurrentControl, ucKunde)
                ucCntrl.Run(IdKopf, "ANGEBOT_KOPF")
                ucCntrl.Caption = colString("2624") & " " & ucCntrl.KundeName
                ucCntrl.OnWizzardStepCompleted(ucCntrl, True)

            Case "HOLZ"
                If Not C_Angebot.ShowHolz(WizardForm, IdKopf, C_Loc.MeldungText("IN-G1-08{" & colString("2623") & "}")) Then Exit Sub
                If WizardForm.CurrentControl Is Nothing Then Exit Sub
                ' HOLZ and HOLZEDIT run the same selection but refresh different page types,
                ' matching the tags that AddButons gives to the info and edit pages.
                DirectCast(WizardForm.CurrentControl, ucAngebotHolz_info).Run(IdKopf, False)

            Case "HOLZEDIT"
                If Not C_Angebot.ShowHolz(WizardForm, IdKopf, C_Loc.MeldungText("IN-G1-08{" & colString("2623") & "}")) Then Exit Sub
                If WizardForm.CurrentControl Is Nothing Then Exit Sub
                DirectCast(WizardForm.CurrentControl, ucAngebotHolz_edit).Run(IdKopf, False, False)

                '======================================================
            Case "ARTIKEL"
                ' Using disposes the dialog on every exit, including the early Exit Sub.
                Using dfrmAddress As New F_Rech_Waren
                    If Not dfrmAddress.Run("ANGEBOT_KOPF", IdKopf, False, False, colString("1940") & " " & colString("2625")) Then Exit Sub
                    If WizardForm.CurrentControl Is Nothing Then Exit Sub
                    DirectCast(WizardForm.CurrentControl, ucArtikel_edit).Run("ANGEBOT_KOPF", IdKopf, False)
                End Using
        End Select
    End Sub

    ''' <summary>
    ''' Adds one header button to a page according to the page's type. The checks run in order and
    ''' the first match returns, so a page type that matches several checks gets only the first
    ''' button.
    ''' </summary>
    Public Overrides Sub AddButons(ByVal groupControl As GroupControl, ByVal ucCntrl As BaseWizzardPage)
        ' IsAssignableFrom also matches subclasses of the page type.
        If GetType(ucKunde).IsAssignableFrom(ucCntrl.GetType()) Then
            'Kunde anzeigen
            Dim optimageKU As New ButtonImageOptions With {.SvgImage = C_ResIconsSVG.GetImageByName("bo_mydetails")}
            ' The tag passed to GroupBoxButton, here "KUNDE", is the string that later reaches
            ' OnCustomButtonClick as strButtonTag.
            groupControl.CustomHeaderButtons.AddRange(
            {
                New GroupBoxButton(colString("1911"), True, optimageKU, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "KUNDE", -1)
            })
            Return

        End If

        If GetType(ucAngebotHolz_info).IsAssignableFrom(ucCntrl.GetType()) Then
            'Holz anzeigen
            Dim optimageHolz As New ButtonImageOptions With {.SvgImage = C_ResIconsSVG.GetImageByName("inserttablecells")}
            groupControl.CustomHeaderButtons.AddRange(
            {
                New GroupBoxButton(colString("2623"), True, optimageHolz, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "HOLZ", -1)
            })
            Return

        End If

        If GetType(ucAngebotHolz_edit).IsAssignableFrom(ucCntrl.GetType()) Then
            'Holz anzeigen
            Dim optimageHolz As New ButtonImageOptions With {.SvgImage = C_ResIconsSVG.GetImageByName("inserttablecells")}
            groupControl.CustomHeaderButtons.AddRange(
            {
                New GroupBoxButton(colString("2623"), True, optimageHolz, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "HOLZEDIT", -1)
            })
            Return

        End If

        ' The articles page gets the ARTIKEL button; a page of none of these types gets no button.
        If GetType(ucArtikel_edit).IsAssignableFrom(ucCntrl.GetType()) Then
            Dim optimageHolz As New ButtonImageOptions With {.SvgImage = C_ResIconsSVG.GetImageByIndex(42)}
            groupControl.CustomHeaderButtons.AddRange(
            {
                New GroupBoxButton(colString("1940"), True, optimageHolz, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "ARTIKEL", -1)
            })

        End If
    End Sub

End Class
