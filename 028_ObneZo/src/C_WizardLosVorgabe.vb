' Builds the header code IdKopf step by step in the wizard form, with intForm counting steps. Even
' steps fold the current retAction1 into IdKopf. Odd steps add the next ucVermAuswahl page for
' LOSVORGABE. Step 5 finishes and closes the form.
Option Strict On
Option Explicit On
Imports DorlaVex
Imports LanviVo
Imports WfpLocCore
Public Class C_WizardLosVorgabe

    Inherits C_WizardBase
    ReadOnly WizardForm As F_VermWizzard

    Sub New(pWizardForm As F_VermWizzard)
        WizardForm = pWizardForm
        intForm = 0
        maxMove = 3

    End Sub

    Public Overrides Sub StartWizard()


    End Sub

    Public Overrides Function NextStep() As Boolean
        NextStep = False
        intmove = 1
        Select Case intForm
            Case 0
                ' The first value starts the code at 1000 and later values are added to it. For
                ' example, retAction1 values 2, 5 and 7 give 1002, 1007 and 1014.
                IdKopf = 1000 + retAction1
            Case 1
                WizardForm.AddPageToWizard(New ucVermAuswahl("LOSVORGABE", "", 2), C_Loc.MeldungText("IN-G1-08{}"))
                NextStep = True
            Case 2
                IdKopf += retAction1
            Case 3
                WizardForm.AddPageToWizard(New ucVermAuswahl("LOSVORGABE", "", 3), C_Loc.MeldungText("IN-G1-08{}"))
                NextStep = True
            Case 4
                IdKopf += retAction1
            Case 5
                FinishWizard()
                NextStep = True
        End Select
        ' intmove is reset to 1 each call, which advances one step. A value of 0 closes at once,
        ' and 99 closes only after confirmation; either close sets IdKopf to 0.
        Select Case intmove
            Case 0, 99
                If intmove = 0 OrElse C_MssgBox.Meldung("SI-RE-02{}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                    IdKopf = 0
                    NextStep = True
                    WizardForm.Close()
                End If
            Case Else
                intForm += intmove
        End Select

    End Function

    Public Overrides Function FinishWizard() As Boolean
        Finished = True
        FinishWizard = True
        WizardForm.Close()


    End Function

    Public Overrides Sub OnCustomButtonClick(strButtonTag As String)

    End Sub

    Public Overrides Sub AddButons(groupControl As DevExpress.XtraEditors.GroupControl, ucCntrl As BaseWizzardPage)

    End Sub
End Class
