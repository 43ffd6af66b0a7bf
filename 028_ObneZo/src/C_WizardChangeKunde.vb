' Runs a step-by-step wizard that changes the customer of an invoice or offer header, identified
' by IdKopf, and then walks through contract, header data, timber positions and goods positions.
' StartWizard picks the header table from retAction1. It reads the header's address category and
' whether timber or goods rows exist, then calls NextStep until NextStep returns True. NextStep is
' a state machine: intForm holds the current step, and intmove is added to it afterwards, except
' that 0 or 99 closes the form and sets Finished. Every data operation is dispatched on VermTable
' to C_Rech or C_Angebot.
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010

Public Class C_WizardChangeKunde
    Inherits C_WizardBase
    ''' <summary>
    ''' Form that every wizard page is added to and that is closed on abort or finish.
    ''' </summary>
    Dim WizardForm As F_VermWizzard
    ''' <summary>
    ''' TYP of the header's address category, read in StartWizard and passed on to the address
    ''' selection.
    ''' </summary>
    Dim typAdrKat As String
    ''' <summary>
    ''' Set once in StartWizard; together with bolArtikel it decides whether steps 4 and 5 are
    ''' skipped.
    ''' </summary>
    Dim bolHolz As Boolean
    Dim bolArtikel As Boolean
    '<CAPTIONS:Start>
    Private ReadOnly colString As Collection
    '<CAPTIONS:End>
    Dim VermTable As String

    ''' <summary>
    ''' Values of retAction1 that select the invoice or the offer tables.
    ''' </summary>
    Public Const Rechnung As Integer = 1
    Public Const Angebot As Integer = 2

    Public Sub New(ByVal _WizardForm As F_VermWizzard)
        WizardForm = _WizardForm
        ' Caption strings are looked up in colString by these ids, e.g. colString("728") for the
        ' customer page.
        colString = MidetorLocCore.C_Loc.LoadColString(0, "697,728,729,839,1862,2623,2624,2625,2626,1924", "")
    End Sub

    Public Overrides Sub StartWizard()
        ' With any other retAction1 the Select below does nothing, and step 1 then aborts because
        ' AuswahlAdr returns False.
        If retAction1 = Rechnung Then
            VermTable = "RECH_KOPF"
        ElseIf retAction1 = Angebot Then
            VermTable = "ANGEBOT_KOPF"
        End If
        Select Case VermTable
            Case "RECH_KOPF"
                ' Rows(0) needs the header row to exist; the LEFT JOIN keeps that row even when it
                ' has no address category.
                typAdrKat = DorlaVex.C_Data.Table($"SELECT T_KAT_ADRESS.TYP FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS WHERE RECH_KOPF.ID = {IdKopf}").Rows(0).Item("TYP").ToString
                bolHolz = (DorlaVex.C_Data.Table($"SELECT TOP 1 ID FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = {IdKopf}").Rows.Count <> 0)               'kontrolliert ob es bereits Holz- oder Warenpositionen gibt
                bolArtikel = (DorlaVex.C_Data.Table($"SELECT TOP 1 ID FROM RECH_WAREN WHERE ID_RECH_KOPF = {IdKopf}").Rows.Count <> 0)
            Case "ANGEBOT_KOPF"
                typAdrKat = DorlaVex.C_Data.Table($"SELECT T_KAT_ADRESS.TYP FROM ANGEBOT_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS WHERE ANGEBOT_KOPF.ID = {IdKopf}").Rows(0).Item("TYP").ToString
                bolHolz = (DorlaVex.C_Data.Table($"SELECT TOP 1 ID FROM ANGEBOT_HOLZ_HAB WHERE ID_ANGEBOT_KOPF = {IdKopf}").Rows.Count <> 0)   'kontrolliert ob es bereits Holz- oder Warenpositionen gibt
                bolArtikel = (DorlaVex.C_Data.Table($"SELECT TOP 1 ID FROM ANGEBOT_WAREN WHERE ID_ANGEBOT_KOPF = {IdKopf}").Rows.Count <> 0)
        End Select
        ' The loop starts at step 1, and intmove is reset so no earlier value carries over.
        intmove = 0
        intForm = 1
        'Start Loop
        maxMove = 4 + If(bolHolz, 1, 0) + If(bolArtikel, 1, 0)
        ' NextStep returns True on abort, at step 3 and later ones, so this loop covers only the
        ' customer and contract steps; later steps run only when NextStep is called again.
        While Not NextStep()

        End While
    End Sub

    Public Overrides Function NextStep() As Boolean
        NextStep = False
        Select Case intForm
            Case 1
                ' A cancelled address choice sets intmove to 0, which closes the wizard below.
                If Not AuswahlAdr("") Then
                    intmove = 0  'Abbruch
                Else
                    intmove = 1
                    NextStep = False
                    '--------------------------- 1. Kunden-Adresse hinzufügen
                    Dim ucKunde = New ucKunde() With {.Caption = colString("728")}
                    WizardForm.AddPageToWizard(ucKunde, $"{colString("2624")} {colString("728")}", True)
                    ucKunde.Run(IdKopf, VermTable)
                    ucKunde.Caption = $"{colString("2624")}: {ucKunde.KundeName}"
                    ucKunde.OnWizzardStepCompleted(ucKunde, True)

                        ' Runs every time step 1 succeeds: it clears ID_T_MWST on all timber rows
                        ' of this header after the new customer page is shown.
                        Select Case VermTable
                            Case "RECH_KOPF"
                                DorlaVex.C_Data.ExecuteSQL($"UPDATE RECH_HOLZ SET ID_T_MWST = NULL WHERE ID_RECH_KOPF = {IdKopf}")
                            Case "ANGEBOT_KOPF"
                                DorlaVex.C_Data.ExecuteSQL($"UPDATE ANGEBOT_HOLZ SET ID_T_MWST = NULL WHERE ID_ANGEBOT_KOPF = {IdKopf}")
                        End Select

                End If
            Case 2
                'Vertragssuche
                If Not AuswahlVertrag() Then
                    ' 99 is the abort code handled after the Select, like 0.
                    intmove = 99
                Else
                    intmove = 1
                    Dim Vertrag As Integer = GetVertragID()
                    ' A contract page is only added when a contract id is set; with 0 the step
                    ' still advances.
                    If Vertrag > 0 Then
                        '--------------------------- 1.2 Vertrag wählen
                        Dim ucVert = New ucVertrag_info() With {.Caption = colString("729")}
                        WizardForm.AddPageToWizard(ucVert, $"{colString("2624")} {colString("729")}", True)
                        ucVert.Run(Vertrag)
                        ucVert.Caption = colString("729")
                        ucVert.OnWizzardStepCompleted(ucVert, True)
                        NextStep = False
                    End If
                End If
            Case 3
                '--------------------------- 2 Kopfdaten
                NextStep = True
                ShowKopfEditForm()
                ' Jumps past the steps with nothing to show: intmove 1 goes to timber (4), 2 skips
                ' to goods (5), and 3 goes straight to finish (6).
                If bolHolz Then
                    intmove = 1
                ElseIf bolArtikel Then
                    intmove = 2
                Else
                    intmove = 3
                End If
            Case 4
                '--------------------------- 3 Holzposition
                If ShowHolz() Then
                    ' With no goods rows, intmove 2 moves from step 4 to step 6 and skips the
                    ' goods step.
                    intmove = If(bolArtikel, 1, 2)
                    NextStep = True
                    ShowHolzEditForm()
                Else
                    intmove = 99
                End If
            Case 5
                '--------------------------- 4  Warenposition
                Dim Rech_waren As New F_Rech_Waren
                ' A False result from the goods dialog aborts the wizard; otherwise step 6
                ' follows.
                If Not Rech_waren.Run(VermTable, IdKopf, False, False, $"{colString("839")} {colString("2625")}") Then intmove = 99 Else intmove = 1
                Rech_waren.Dispose()
            Case 6
                NextStep = True
                FinishWizard()
        End Select
        ' Any non-abort intmove is added to intForm, so the next call continues at the chosen
        ' step.
        Select Case intmove
            Case 99, 0
                NextStep = True
                WizardForm.Close()
                Finished = True
            Case Else
                intForm += intmove
        End Select
    End Function

    Public Overrides Function FinishWizard() As Boolean
        FinishWizard = False
        ' With IdKopf 0 nothing is closed and False is returned.
        If IdKopf <> 0 Then
            Finished = True
            FinishWizard = True
            WizardForm.Close()
        End If
    End Function

    Public Overrides Sub OnCustomButtonClick(strButtonTag As String)
        Select Case strButtonTag
            Case "KUNDE"
                ' Repeats the address selection from the page header button; only on success is
                ' the customer page reloaded.
                If AuswahlAdr(MidetorLocCore.C_Loc.MeldungText($"IN-G1-08{{{colString("1862")}}}")) Then
                    'Kundenadresse neu laden
                    If WizardForm.CurrentControl IsNot Nothing Then
                        ' CType needs the current page to be a ucKunde, which holds because
                        ' AddButons adds the KUNDE button only to such pages.
                        Dim uc As ucKunde = CType(WizardForm.CurrentControl, ucKunde)
                        uc.Run(IdKopf, VermTable)   'Auswahl  zurücksetzen
                        uc.Caption = $"{colString("2624")} {uc.KundeName}"
                        uc.OnWizzardStepCompleted(uc, True)
                    End If
                End If
        End Select
    End Sub

    Public Overrides Sub AddButons(ByVal groupControl As DevExpress.XtraEditors.GroupControl, ucCntrl As BaseWizzardPage)
        ' IsAssignableFrom also matches subclasses of ucKunde. The button tag "KUNDE" is the value
        ' OnCustomButtonClick handles.
        If GetType(ucKunde).IsAssignableFrom(ucCntrl.GetType) Then
            'Roles Button
            Dim ico As New ButtonImageOptions With {.SvgImage = MidetorSVGImageGallery.C_ResIconsSVG.GetImageByName("bo_mydetails")}
            groupControl.CustomHeaderButtons.AddRange({New GroupBoxButton($"{colString("1862")}", True, ico, ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "KUNDE")})
        End If
    End Sub

    Private Function AuswahlAdr(ByVal pCaption As String) As Boolean
        ' The invoice call also passes "RECH_HDS"; the offer call has no such argument.
        Select Case VermTable
            Case "RECH_KOPF"
                Return C_Rech.AuswahlAdr(False, IdKopf, "RECH_HDS", typAdrKat, pCaption)
            Case "ANGEBOT_KOPF"
                Return C_Angebot.AuswahlAdr(False, IdKopf, typAdrKat, pCaption)
            Case Else
                Return False
        End Select
    End Function

    Private Function AuswahlVertrag() As Boolean
        Select Case VermTable
            Case "RECH_KOPF"
                ' Both variants show the same message text built from caption id 729.
                Return C_Rech.AuswahlVertrag(WizardForm, IdKopf, False, MidetorLocCore.C_Loc.MeldungText($"IN-G1-08{{{colString("729")}}}"))
            Case "ANGEBOT_KOPF"
                Return C_Angebot.AuswahlVertrag(WizardForm, IdKopf, MidetorLocCore.C_Loc.MeldungText($"IN-G1-08{{{colString("729")}}}"))
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Returns 0 for an unknown table, which step 2 treats as no contract.
    ''' </summary>
    Private Function GetVertragID() As Integer
        Select Case VermTable
            Case "RECH_KOPF"
                Return C_Rech.GetVertragID(IdKopf)
            Case "ANGEBOT_KOPF"
                Return C_Angebot.GetVertragID(IdKopf)

            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' False here aborts the wizard at step 4.
    ''' </summary>
    Private Function ShowHolz() As Boolean
        Select Case VermTable
            Case "RECH_KOPF"
                Return C_Rech.ShowHolz(WizardForm, IdKopf, MidetorLocCore.C_Loc.MeldungText($"IN-G1-08{{{colString("2623")}}}"))
            Case "ANGEBOT_KOPF"
                Return C_Angebot.ShowHolz(WizardForm, IdKopf, MidetorLocCore.C_Loc.MeldungText($"IN-G1-08{{{colString("2623")}}}"))
            Case Else
                Return False
        End Select
    End Function

    Private Function ShowKopfEditForm() As BaseWizzardPage
        Select Case VermTable
            Case "RECH_KOPF"
                Dim uc_RechKopf = New ucKopf_edit(True) With {.Caption = colString("697")}
                ' Here Run is called before the page is added, whereas the timber pages are added
                ' first and then run.
                uc_RechKopf.Run(IdKopf, False, True, True, True)
                WizardForm.AddPageToWizard(uc_RechKopf, $"{colString("697")} {colString("2625")}")
                Return uc_RechKopf
            Case "ANGEBOT_KOPF"
                Dim uc_Kopf = New ucAngebotKopf_edit(True) With {.Caption = colString("1924")}
                uc_Kopf.Run(IdKopf, False, True, True)
                WizardForm.AddPageToWizard(uc_Kopf, $"{colString("1924")} {colString("2625")}")
                Return uc_Kopf
            Case Else
                Return Nothing
        End Select
    End Function

    Private Function ShowHolzEditForm() As BaseWizzardPage
        Select Case VermTable
            Case "RECH_KOPF"
                Dim ucHH = New ucHolz_edit(True) With {.Caption = colString("2623")}
                ' The page title joins caption ids 2626 and 2625, while the page caption stays
                ' 2623.
                WizardForm.AddPageToWizard(ucHH, $"{colString("2626")} {colString("2625")}")
                ucHH.Run(IdKopf, False, True)
                ucHH.Caption = colString("2623")  'Überschrift ändern, nach run()
                Return ucHH
            Case "ANGEBOT_KOPF"
                Dim ucAHH = New ucAngebotHolz_edit(True) With {.Caption = colString("2623")}
                WizardForm.AddPageToWizard(ucAHH, $"{colString("2626")} {colString("2625")}")
                ucAHH.Run(IdKopf, False, True)
                ucAHH.Caption = colString("2623")  'Überschrift ändern, nach run()
                Return ucAHH
            Case Else
                Return Nothing
        End Select
    End Function

End Class
