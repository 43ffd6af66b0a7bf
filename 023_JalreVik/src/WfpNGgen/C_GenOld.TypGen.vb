' Maps node tag strings to short type codes and offers a shorter overload of GetColumn. TypGen
' first tries exact tag matches in a Select Case, where several tags often fold into one shared
' code. Only when no exact case fits does it test prefixes and a few extra exact tags in a fixed
' order, and it returns an empty string if nothing matches. GetColumn forwards its four arguments
' to the five-argument overload and adds an empty string as the last argument.
Imports CalbeTra.CdeInterface
Imports DorlaVex.DAL
Namespace WfpNGgen
Partial Public Class C_GenOld
    ''' <summary>
    ''' Returns the type code for a node tag, using the first Case that matches, so a tag listed
    ''' explicitly never reaches the prefix tests below.
    ''' </summary>
    Public Shared Function TypGen(pNodeTag As String) As String

        Select Case pNodeTag
            Case "REPORT_CUSTOM"
                Return "REPORT_ADDONS"
            Case "LOSVORGABE"
                Return "LOSVO"
            Case "SOLLSTUNDEN"
                Return "SOLLSTUNDEN"
            Case "LEIST_FOERDER"
                Return "FORD"
            Case "BER_MEL"
                Return "BER_MEL"
            ' Template and variant tags share their base code, so TA_BM and BER_MEL_VORLAGE both
            ' give BER_MEL.
            Case "TA_BM"
                Return "BER_MEL"
            Case "BER_MEL_VORLAGE"
                Return "BER_MEL"
            Case "TRANS_AUF"
                Return "TRANS_AUF"
            Case "TRANS_AUF_VORLAGE"
                Return "TRANS_AUF"
            Case "ANLIEFERBESTAETIGUNG"
                Return "ANLIEFERUNG"
            Case "ANLIEFERBESTAETIGUNG_VORLAGE"
                Return "ANLIEFERUNG"
            Case "TA_DC"
                Return "ANLIEFERUNG"
            Case "LIEFERSCHEIN"
                Return "LIEFERSCHEIN"
            Case "LIEFERSCHEIN_VORLAGE"
                Return "LIEFERSCHEIN"
            Case "LFS_RECH_WAREN"
                Return "LIEFERSCHEIN"
            Case "ANNAHMESCHEIN"
                Return "ANNAHMESCHEIN"
            Case "ANNAHMESCHEIN_VORLAGE"
                Return "ANNAHMESCHEIN"
            Case "CIM"
                Return "CIM"
            Case "PERSRECHTE"
                Return "USERS"
            Case "WALDPFLEGEVERTRAGE"
                Return "WPV_KOPF"
            Case "WPV_PLAN_AUSWERTUNG"
                Return "WPV_KOPF"
            Case "WPV_LNW_AUSWERTUNG"
                Return "WPV_KOPF"
            Case "TABELLE"
                Return "TBL"
            Case "KLEINKUNDEN"
                Return "KK"
            Case "SP_TABELLE"
                Return "SP_TBL"
            Case "TABELLE_KLR"
                Return "TBL_KLR"
            Case "TABELLE_FOERDER"
                Return "TBL_FOERDER"
            Case "TABELLE_FBW"
                Return "TBL_FBW"
            Case "TABELLE_OBRINO"
                Return "TBL_OBRINO"
            Case "TABELLE_ELD"
                Return "TBL_ELD"
            ' Import tags keep their own name as the type code and pass through unchanged.
            Case "STEHIMPAPR",
                "IMPELDAT",
                "IMPORTFHP",
                "IMPORTNGDATEI",
                "IMPORTWFP",
                "IMPORTCIM",
                "IMPORTVERTRAG"
                Return pNodeTag
            Case "STEH_TABELLE"
                Return "STEH_TBL"
            ' Eleven tags, including ABRECHNUNG and RECH_HW, all fold into the HAB code.
            Case "HAB", "HIZ",
                "ABSCHLAG",
                "LAGER_HDS",
                "RECH_HDS", "AUFTRAG_HDS",
                 "ANDERUNG_HDS",
                "BM_HDS", "ANGEBOT_HDS", "ABRECHNUNG", "RECH_HW"
                Return "HAB"
            Case "WARENKATALOG"
                Return "WAREN"
            Case "ZEITERFASSUNG",
                    "ZIZ"
                Return "ZEIT"
            Case "KIZ"
                Return "KLR"
            Case "MASCHINENBUCH"
                Return "MASCHINENBUCH"
            Case "AUFTRAGE"
                Return "AUFTRAG"
            Case "BELEGE",
                "BIZ"
                Return "BELEG"
            Case "FBW_BETRIEB"
                Return "PLAN_FBW"
            Case "EUDR"
                Return "EUDR"
            Case "OBRINO_HOLZEINSCHLAG", "OBRINO_PFLEGE", "OBRINO_PFLANZUNG", "OBRINO_KAEFER", "OBRINO_SONSTIGES"
                Return "PLAN_OBRINO"
            ' Each of the six VERSAND tags gives VERSAND_MAIL, so the YES/NO suffix and the
            ' channel name are both dropped.
            Case "VERSAND_MAIL_NO", "VERSAND_MAIL_YES"
                Return "VERSAND_MAIL"
            Case "VERSAND_DRUCK_NO", "VERSAND_DRUCK_YES"
                Return "VERSAND_MAIL"
            Case "VERSAND_INTERN_NO", "VERSAND_INTERN_YES"
                Return "VERSAND_MAIL"
            Case "FREIOBJEKTE"
                Return "FREIOBJEKTE"
            Case "OBJEKTTYPEN"
                Return "OBJEKTTYPEN"

            Case "STEH",
                "SIZ",
                 "ANDERUNG_STEH",
                "ANDERUNG2_STEH"
                Return "STEH"
            Case "MITARBEIT_MONATRAP"
                Return "ADR"
            Case "BM"
                Return "BM"
            ' Prefix tests run in this order and the first hit wins; for example, "ADRESSE" gives
            ' ADR and "RECHFA_X" gives RECH.
            Case Else
                ' Left returns the whole string when it is shorter than the count, so a short tag
                ' such as "AD" fails the prefix test and falls through.
                If Left(pNodeTag, 3) = "ADR" Or pNodeTag = "AIZ" Then
                    Return "ADR"
                ElseIf Left(pNodeTag, 6) = "RECHFA" Or pNodeTag = "VIZ" Then
                    Return "RECH"
                ElseIf Left(pNodeTag, 9) = "ANGEBOTFA" Then
                    Return "ANGEBOT"
                ElseIf Left(pNodeTag, 12) = "HOLZVERTRAGE" Or
                    pNodeTag = "VERTRAGFADOC" Or pNodeTag = "KVIZ" Or pNodeTag = "TA_VERTRAG" Or pNodeTag = "VERTRAG_AUSWAHL" Then
                    Return "VERTRAG"
                ElseIf Left(pNodeTag, 11) = "FREIOBJEKTE" Then
                    Return "FREIOBJEKTE"
                ElseIf Left(pNodeTag, 10) = "HAB_KOMBI_" Then
                    Return "HAB"
                ElseIf Left(pNodeTag, 12) = "LAGER_GRUPPE" Then
                    Return "LAGER"
                ElseIf Left(pNodeTag, 16) = "HOLZLAGER_GRUPPE" Then
                    Return "HOLZLAGER"
                Else
                    ' When no exact tag and no prefix matches, the empty string marks that the tag
                    ' has no type code.
                    Return ""
                End If
        End Select


    End Function


    ''' <summary>
    ''' Ermittlung einer Column in Abhängigkeit der Hauptmaske (pTyp) und der Id
    ''' </summary>
    Public Shared Function GetColumn(pTyp As String, pId As Integer, pAgregate As Boolean, pInGroupBy As Boolean) As String
        ' Same as the five-argument overload, with an empty string always passed as the last
        ' argument.
        Return GetColumn(pTyp, pId, pAgregate, pInGroupBy, "")
    End Function
End Class
End Namespace
