' Maps a type code to a basic table name, returning empty for listed codes or for lookups
' containing a space.
Namespace WfpNGgen
Partial Public Class C_GenOld


    Public  Shared Function GetBasicTable(pTyp As String) as String
        Dim sReturn As String = ""

        Select Case pTyp
            ' Both lists return the still-empty sReturn, skipping the lookup.
            Case "STEHIMPAPR", "IMPELDAT", "IMPORTFHP", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTCIM", "IMPORTVERTRAG"
                Return sReturn
            Case "STEH_TBL", "TBL_KLR", "SP_TBL", "TBL_ELD", "TBL_FOERDER", "TBL_FBW", "TBL_OBRINO", "TBL"
                Return sReturn
        End Select

        Dim sTab As String = ""
        GetFrom(pTyp, 1, "", sTab)
        ' Only a value without spaces is returned as the table.
        If InStr(sTab, " ") > 0 Then
            sReturn = ""
        Else
            sReturn = sTab
        End If

        Return sReturn
    End Function


    Public  Shared Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String) as String
        Dim sTab As String = ""
        ' Supplies a throwaway sTab to the four-argument overload.
        Return GetFrom(pTyp, pId, pStrFrom, sTab)
    End Function

End Class
End Namespace
