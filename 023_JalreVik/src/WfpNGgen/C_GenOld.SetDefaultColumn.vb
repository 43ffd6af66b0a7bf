' Turns a tree-node tag into the list of column ids that a grid shows by default. Most tags map to
' a fixed semicolon-separated string of ids. A few tags instead ask a module, obtained through
' GenModuleOf, for its default ids and join them into a string of the same form. The string is
' then split, and its parts are returned in their original order as strings in an ArrayList.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports LanviVo
Imports WfpLocCore
Imports LanreTo
Imports DorlaVex
Imports System.Data.Common
Imports Microsoft.Data.SqlClient
Namespace WfpNGgen
Partial Public Class C_GenOld

    ''' <summary>
    ''' Several tags can share one case. For example, "BER_MEL" and "TA_BM" both give
    ''' "2;7;5;6;33;38;14;15,20" split into nine entries. The ids are returned as strings, not
    ''' numbers, and their order follows the literal, so callers receive them unsorted.
    ''' </summary>
    Public Shared Function SetDefaultColumn(pNodeTag As String) As ArrayList
        Dim mStringArray() As String
        Dim mColList As ArrayList
        ' Starts empty so that "FREIOBJEKTE" and any tag matched by no branch reach the split with
        ' no ids. Splitting an empty string this way yields a single empty entry.
        Dim mColString As String = ""
        mColList = New ArrayList

        Select Case pNodeTag
            Case "SOLLSTUNDEN"
                mColString = "8;10;11;13"
            Case "LEIST_FOERDER"
                mColString = "9;15;10;11;7;13"
            Case "LOSVORGABE"
                mColString = "6;7;8;9;11;13;15;16;17;18;19;21"
            Case "REPORT_CUSTOM"
                mColString = "4;5"
            Case "BER_MEL", "TA_BM"
                mColString = "2;7;5;6;33;38;14;15;20"
            Case "BER_MEL_VORLAGE"
                mColString = "2"
            Case "TRANS_AUF"
                mColString = "2;3;6"
            Case "TRANS_AUF_VORLAGE"
                mColString = "2"
            Case "ANLIEFERBESTAETIGUNG", "TA_DC"
                mColString = "2;11;4;5;13;14"
            Case "ANLIEFERBESTAETIGUNG_VORLAGE"
                mColString = "2"
            Case "LIEFERSCHEIN"
                mColString = "2;3;6"
            Case "LIEFERSCHEIN_VORLAGE"
                mColString = "2"
            Case "LFS_RECH_WAREN"
                mColString = "2;80;81;83;84;82"
            Case "ANNAHMESCHEIN"
                mColString = "2;3;6"
            Case "ANNAHMESCHEIN_VORLAGE"
                mColString = "2"
            Case "CIM"
                mColString = "2;10;11;12;7"
            Case "PERSRECHTE"
                mColString = "2;5;4;9;6;7;8"
            Case "TABELLE", "SP_TABELLE", "TABELLE_KLR", "TABELLE_FOERDER", "TABELLE_ELD",
                 "STEH_TABELLE", "TABELLE_FBW", "TABELLE_OBRINO"
                mColString = "2;3"
            Case "WARENKATALOG"
                mColString = "2;4;3;11"
            Case "MITARBEIT_MONATRAP"
                mColString = "2;5;8;9;10;11;12"
            Case "ZEITERFASSUNG", "ZIZ"
                mColString = "4;3"
            Case "KIZ"
                mColString = "2;3"
            Case "MASCHINENBUCH"
                mColString = "2;3"
            Case "AUFTRAGE"
                mColString = "2;3;8"
            Case "BELEGE", "BIZ"
                mColString = "2;3"
            Case "FREIOBJEKTE"
            Case "STEHIMPAPR", "IMPELDAT", "IMPORTFHP", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTCIM", "IMPORTVERTRAG"
                mColString = "2;3;4;5"
            Case "OBJEKTTYPEN"
                mColString = "2;3"
            Case "HAB", "HIZ"
                mColString = "10;12;13;71"
            Case "IMPORT_HAB"
                mColString = "51;50;49;56;40;52;57;59;60;62;64;65;66;67;68;365;81;83;72;74;75;71"
            Case "STEH", "SIZ", "ANDERUNG_STEH", "ANDERUNG2_STEH"
                mColString = "2;8;10;12"
            Case "WALDPFLEGEVERTRAGE", "WPV_PLAN_AUSWERTUNG", "WPV_LNW_AUSWERTUNG"
                mColString = "2;4;3"
            Case "BM"
                mColString = "2;4;5;6"
            Case "OBRINO_HOLZEINSCHLAG", "OBRINO_PFLEGE", "OBRINO_PFLANZUNG", "OBRINO_KAEFER", "OBRINO_SONSTIGES"
                mColString = "2;31;26;27;28;37;5;7"
            Case "FBW_BETRIEB"
                mColString = "18;10;12;13;14;16;15"
            Case "EUDR"
                mColString = "2;3;4;5;6;7;8"
            Case "VERSAND_MAIL_NO", "VERSAND_DRUCK_NO"
                mColString = "5;10;6;11;4;15;18"
            Case "VERSAND_MAIL_YES", "VERSAND_DRUCK_YES"
                mColString = "5;10;6;11;14;12;4;15;18"
            Case "VERSAND_INTERN_NO", "VERSAND_INTERN_YES"
                mColString = "5;10;6;11;20;23"
            Case "TA_VERTRAG"
                mColString = "2;44;45;46;47;48"
            Case "VERTRAG_AUSWAHL"
                mColString = "2;14;136;22;17;18;23"
            Case "RECH_HDS"
                mColString = "59;57;60;66;67;68;71"
            Case "RECH_HW"
                ' "RECH_HW" borrows the "HAB" module's defaults but passes its own tag through.
                ' Each id is converted with CStr and the ids are joined with ";", giving the same
                ' form as the literal cases.
                mColString = Join(GenModuleOf("HAB", pNodeTag).GetDefaultColumnIds(pNodeTag).Select(Function(i) CStr(i)).ToArray(), ";")
            Case Else
                ' Only runs when no exact tag matched. Left returns the whole tag when the tag is
                ' shorter than the count, so short tags simply fail the comparison. For example,
                ' "ADRESSEN" gives "ADR" and gets "2;5;8;9;10;11;12", while "AIZ" must match
                ' exactly.
                If Left(pNodeTag, 3) = "ADR" Or pNodeTag = "AIZ" Then
                    mColString = "2;5;8;9;10;11;12"
                ElseIf Left(pNodeTag, 6) = "RECHFA" Or pNodeTag = "VIZ" Then
                    mColString = "2;14;21;22;25"
                ElseIf Left(pNodeTag, 9) = "ANGEBOTFA" Then
                    mColString = "2;14;44;45;47;21;22;25"
                ElseIf Left(pNodeTag, 12) = "HOLZVERTRAGE" Then
                    mColString = "2;14;22"
                ElseIf Left(pNodeTag, 12) = "LAGER_GRUPPE" Then
                    ' The prefix tests are anchored at the start, so "HOLZLAGER_GRUPPE…" never
                    ' matches the "LAGER_GRUPPE" test and reaches its own branch below.
                    mColString = Join(GenModuleOf("LAGER", pNodeTag).GetDefaultColumnIds(pNodeTag).Select(Function(i) CStr(i)).ToArray(), ";")
                ElseIf Left(pNodeTag, 16) = "HOLZLAGER_GRUPPE" Then
                    mColString = Join(GenModuleOf("HOLZLAGER", pNodeTag).GetDefaultColumnIds(pNodeTag).Select(Function(i) CStr(i)).ToArray(), ";")
                End If
        End Select

        ' Entries are not trimmed or checked as numbers, so the list holds exactly the text
        ' between the semicolons.
        mStringArray = Split(mColString, ";")

        ' UBound is zero for a one-element array, so even an empty result adds one item.
        For mStringCount = 0 To UBound(mStringArray)
            mColList.Add(mStringArray(mStringCount))
        Next

        Return mColList

    End Function

End Class
End Namespace
