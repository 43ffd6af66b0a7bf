' Maps the key of the selected tree node to the action that creates a new record of that kind.
' Select Case handles exact keys first, and Case Else tests prefixes in a fixed order, so a key is
' handled by the first prefix it matches. Some branches hand off to c_mdiRun helpers that take the
' main form. Others build a form, call Run on it and dispose it right after. Wizard branches run
' F_VermWizzard first and open the target form only when the wizard returns True.
Imports LanviVo, CalbeTra, LanreTo, CalneRio
Imports CylaRa
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraEditors
Imports ObneZo.JalviVia.C_WfpPrint_DX

Partial Public Class C_Main_TreeView

#Region "tsb_Neu"
    ''' <summary>
    ''' SelID is ByRef and is passed on to most handlers, so a callee that also takes it by
    ''' reference can change the caller's value. The result is False for any key that no branch
    ''' matches. It is also False for branches that never assign RetAction, such as every c_mdiRun
    ''' hand-off.
    ''' </summary>
    Public Shared Function tsb_Neu(ByRef MainForm As RibbonForm, ByVal tvSelectedNode As String, ByRef SelID As Integer) As Boolean

        Dim RetAction As Boolean = False

        Dim tmpFrm As Object = Nothing

        Select Case tvSelectedNode
            Case "EUDR"

                ' The form opens only after C_EUDR.Neu(SelID) returns True; otherwise nothing is
                ' shown and the result stays False.
                If CalneRio.C_EUDR.Neu(SelID) = True Then
                    Dim Frm As New CalneRio.F_EUDR

                    Frm.RunModal(SelID, C_Rights.IsNodeReadOnly(tvSelectedNode), True)

                    Frm.Dispose()
                    ' Success here depends only on Neu having returned True; nothing returned by
                    ' RunModal is read.
                    RetAction = True
                End If

            Case "LEIST_FOERDER"

                c_mdiRun.RunF_Foerder(MainForm, SelID, C_Rights.IsNodeReadOnly(tvSelectedNode))

            Case "LOSVORGABE"

                c_mdiRun.RunF_Losvorgabe(MainForm, SelID)

            ' The five OBRINO nodes share one form. The node name is passed so the form can tell them
            ' apart.
            Case "OBRINO_HOLZEINSCHLAG"
                c_mdiRun.RunF_OBRINO_Massnahme(MainForm, SelID, tvSelectedNode)
            Case "OBRINO_PFLEGE"
                c_mdiRun.RunF_OBRINO_Massnahme(MainForm, SelID, tvSelectedNode)
            Case "OBRINO_PFLANZUNG"
                c_mdiRun.RunF_OBRINO_Massnahme(MainForm, SelID, tvSelectedNode)
            Case "OBRINO_KAEFER"
                c_mdiRun.RunF_OBRINO_Massnahme(MainForm, SelID, tvSelectedNode)
            Case "OBRINO_SONSTIGES"
                c_mdiRun.RunF_OBRINO_Massnahme(MainForm, SelID, tvSelectedNode)

            Case "BER_MEL"
                c_mdiRun.RunF_BRIRIVO_BM(MainForm, SelID, tvSelectedNode)
            Case "BER_MEL_VORLAGE"
                ' The four _VORLAGE keys share this pattern: the form's Run result becomes the
                ' return value, and the form is disposed before the branch ends.
                Dim Frm As New F_BRIRIVO_BM_Vorlage
                RetAction = Frm.Run(SelID, C_Rights.IsNodeReadOnly(tvSelectedNode))
                Frm.Dispose()
            Case "TRANS_AUF"
                c_mdiRun.RunF_BRIRIVO_TA(MainForm, SelID, tvSelectedNode)
            Case "TRANS_AUF_VORLAGE"
                Dim Frm As New F_BRIRIVO_TA_Vorlage
                RetAction = Frm.Run(SelID, C_Rights.IsNodeReadOnly(tvSelectedNode))
                Frm.Dispose()
            Case "ANLIEFERBESTAETIGUNG"
                c_mdiRun.RunF_BRIRIVO_Anlieferbestatig(MainForm, SelID, tvSelectedNode)
            Case "ANLIEFERBESTAETIGUNG_VORLAGE"
                Dim Frm As New F_BRIRIVO_Anlieferbestatig_Vorlage
                RetAction = Frm.Run(SelID, C_Rights.IsNodeReadOnly(tvSelectedNode))
                Frm.Dispose()
            Case "LIEFERSCHEIN"
                c_mdiRun.RunF_BRIRIVO_LSCH(MainForm, SelID, tvSelectedNode)
            Case "LIEFERSCHEIN_VORLAGE"
                Dim Frm As New F_BRIRIVO_LSCH_Vorlage
                RetAction = Frm.Run(SelID, C_Rights.IsNodeReadOnly(tvSelectedNode))
                Frm.Dispose()
            Case "ANNAHMESCHEIN"
                c_mdiRun.RunF_BRIRIVO_Annahmeschein(MainForm, SelID, tvSelectedNode)
            Case "ANNAHMESCHEIN_VORLAGE"
                Dim Frm As New F_BRIRIVO_Annahmeschein_Vorlage
                RetAction = Frm.Run(SelID, C_Rights.IsNodeReadOnly(tvSelectedNode))
                Frm.Dispose()

            Case "CIM"
                c_mdiRun.RunF_CIM(MainForm, SelID, tvSelectedNode)

            Case "PERSRECHTE"
                Dim Frm As New F_BenutzerN
                ' Unlike the other form branches, no read-only flag from C_Rights is passed here;
                ' the first and last arguments are fixed literals.
                RetAction = Frm.Run(True, SelID, False)
                Frm.Dispose()
            Case "WALDPFLEGEVERTRAGE"
                c_mdiRun.RunF_WPF(MainForm, SelID)

            Case "OBJEKTTYPEN"

                ' tmpFrm is typed Object, so Run and dispose are resolved at run time; this branch
                ' passes 0 instead of SelID.
                tmpFrm = New CalneRio.F_A_GEO_TYP_OBJECT

                RetAction = tmpFrm.Run(0, False)

                tmpFrm.dispose()

            Case "WARENKATALOG"

                c_mdiRun.RunF_Warenkat(MainForm, SelID, 0)

            Case "SOLLSTUNDEN"

                Dim Frm As New F_KLR_SollStunden
                RetAction = Frm.Run(SelID, C_Rights.IsNodeReadOnly(tvSelectedNode))
                Frm.Dispose()


            Case "ZEITERFASSUNG"

                ' The literal equals tvSelectedNode in this branch, so the read-only lookup is the
                ' same one the other branches make.
                c_mdiRun.RunF_Zeiterfassung(MainForm, SelID, C_Rights.IsNodeReadOnly("ZEITERFASSUNG"))

            Case "MASCHINENBUCH"

                tmpFrm = New CalneRio.F_Maschinenbuch
                RetAction = tmpFrm.Run(0, False)

                tmpFrm.dispose()

            Case "AUFTRAGE"
                c_mdiRun.RunF_Auftrage(MainForm, SelID)
            Case "BELEGE"
                c_mdiRun.RunF_Belege(MainForm, SelID, False)
            Case "STEH"
                c_mdiRun.RunF_Steh(MainForm, SelID)

            Case "REPORT_CUSTOM"
                C_Reports.EditCustomReportAddOn(SelID)

            Case "BM"
                Dim Frm As New F_VermWizzard
                ' WizID starts at 0 and is handed to the wizard; whatever it holds after Run is
                ' the ID that RunF_BM receives.
                Dim WizID As Integer = 0
                Dim WizResult As Boolean = Frm.Run(WizID, tvSelectedNode)
                Frm.Dispose()
                If WizResult = True Then
                    RetAction = WizResult
                    c_mdiRun.RunF_BM(MainForm, WizID)
                End If

            Case Else

                If Left(tvSelectedNode, 3) = "ADR" Then
                    Dim Search As String = ""

                    If tvSelectedNode <> "ADR_ALL" Then
                        ' Mid from position 5 is the text after the fourth character. For example,
                        ' 'ADR_KUNDE' yields 'KUNDE', so Search becomes the full key. 'ADR' or
                        ' 'ADR_' yield an empty string and leave Search empty.
                        If Mid(tvSelectedNode, 5) <> "" Then
                            Search = tvSelectedNode
                        End If
                    End If

                    c_mdiRun.RunF_Adr(MainForm, SelID, Search)

                ElseIf Left(tvSelectedNode, 6) = "RECHFA" Then
                    Dim Frm As New F_VermWizzard
                    Dim WizID As Integer = 0
                    Dim WizResult As Boolean = Frm.Run(WizID, tvSelectedNode)
                    Frm.Dispose()
                    If WizResult = True Then
                        ' RetAction is not set in this branch, so the caller gets False even when
                        ' the wizard succeeds and the target form opens.
                        c_mdiRun.RunF_Rech(MainForm, WizID, tvSelectedNode)
                    End If

                ElseIf Left(tvSelectedNode, 9) = "ANGEBOTFA" Then

                    ' Mid from position 11 is non-empty only for keys longer than ten characters,
                    ' so 'ANGEBOTFA_5' gives '5'. A bare 'ANGEBOTFA' or 'ANGEBOTFA_' does nothing
                    ' and returns False.
                    If Mid(tvSelectedNode, 11) <> "" Then
                        Dim Frm As New F_VermWizzard
                        Dim WizID As Integer = 0
                        Dim WizResult As Boolean = Frm.Run(WizID, tvSelectedNode)
                        Frm.Dispose()
                        If WizResult = True Then
                            RetAction = WizResult
                            c_mdiRun.RunF_Angebot(MainForm, WizID, tvSelectedNode)
                        End If
                    End If

                ElseIf Left(tvSelectedNode, 12) = "HOLZVERTRAGE" Then
                    c_mdiRun.RunF_Vertrag(MainForm, SelID, tvSelectedNode)

                ElseIf Left(tvSelectedNode, 12) = "FREIOBJEKTE_" Then

                    tmpFrm = New CalneRio.F_A_GTO

                    ' 'FREIOBJEKTE_' is twelve characters long, so Substring(12) passes the rest
                    ' of the key; for example, 'FREIOBJEKTE_3' passes '3'.
                    RetAction = tmpFrm.Run(tvSelectedNode.Substring(12), False, SelID)

                    tmpFrm.dispose()

                ElseIf tvSelectedNode = "HAB" OrElse Left(tvSelectedNode, 10) = "HAB_KOMBI_" Then
                    ' The plain 'HAB' key and every 'HAB_KOMBI_' key open the same form; the key
                    ' itself is not passed on.
                    c_hab.OpenHabForm(MainForm, SelID)

                ElseIf tvSelectedNode.StartsWith("CN") Then

                    ' The whole key is passed to RunCn together with SelID and fixed Boolean
                    ' flags, and RetAction stays False.
                    RunCn(tvSelectedNode, False, SelID, True, False)

                ElseIf Left(tvSelectedNode, 12) = "LAGER_GRUPPE" Then
                    MsgBox("AAA")

                ElseIf Left(tvSelectedNode, 16) = "HOLZLAGER_GRUPPE" Then

                    ' The text after the sixteen-character prefix must be numeric. For example,
                    ' 'HOLZLAGER_GRUPPE12' passes 12, while an empty or non-numeric suffix makes
                    ' CInt throw InvalidCastException.
                    c_mdiRun.RunF_HolzLager(MainForm, CInt(Mid(tvSelectedNode, 17)), SelID, False)

                End If

        End Select

        Return RetAction

    End Function
#End Region

End Class
