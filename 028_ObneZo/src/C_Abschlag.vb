' Finds which stored model has exactly the same discount lines as an invoice, contract or offer,
' and copies a model's lines onto a header. The three Actual…Abschlag functions each load the
' header's rows in LINE order and pass them to ActualAbschlag. ActualAbschlag compares those rows
' against every model the current user may see for the given relation. It returns the first
' matching model ID, or 0 if none matches. The Save…Abschlag methods work the other way: they
' clear the header's rows and, for a non-zero model ID, insert a copy of that model's
' MODELS_ABSCHLAG rows.
Imports DorlaVex.C_Data
Imports LanviVo

Public Class C_Abschlag

    ''' <summary>
    ''' Returns the ID of the first model whose lines equal this RECH_ABSCHLAG header's lines, or 0
    ''' if there is none.
    ''' </summary>
    Public Shared Function ActualRechAbschlag(ID_RECH_KOPF As Integer, strRelation As String) As Integer
        ' WERT, MWST_WIE_HOLZ, SKONTO and the BASISWERT columns default to 0 so the direct =
        ' comparisons in ActualAbschlag never meet DBNull. The column list must match the
        ' MODELS_ABSCHLAG query there.
        Dim dt As DataTable = Table("SELECT ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,ISNULL(WERT,0) AS WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,ISNULL(MWST_WIE_HOLZ,0) AS MWST_WIE_HOLZ,ISNULL(SKONTO,0) AS SKONTO,WHEN_0_UNTERDRUCK,ISNULL(BASISWERT_VON,0) AS BASISWERT_VON,ISNULL(BASISWERT_BIS,0) AS BASISWERT_BIS,ERLOESRELEVANT FROM RECH_ABSCHLAG WHERE ID_RECH_KOPF = " & ID_RECH_KOPF & " ORDER BY LINE")
        Return ActualAbschlag(strRelation, dt)
    End Function

    ''' <summary>
    ''' Works like ActualRechAbschlag for VERTRAG_ABSCHLAG and ANGEBOT_ABSCHLAG; the argument is
    ''' matched against the ID_…_KOPF column.
    ''' </summary>
    Public Shared Function ActualVertragAbschlag(ID_VERTRAG_ABSCHLAG As Integer, strRelation As String) As Integer
        Dim dt As DataTable = Table("SELECT ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,ISNULL(WERT,0) AS WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,ISNULL(MWST_WIE_HOLZ,0) AS MWST_WIE_HOLZ,ISNULL(SKONTO,0) AS SKONTO,WHEN_0_UNTERDRUCK,ISNULL(BASISWERT_VON,0) AS BASISWERT_VON,ISNULL(BASISWERT_BIS,0) AS BASISWERT_BIS,ERLOESRELEVANT FROM VERTRAG_ABSCHLAG WHERE ID_VERTRAG_KOPF = " & ID_VERTRAG_ABSCHLAG & " ORDER BY LINE")
        Return ActualAbschlag(strRelation, dt)
    End Function

    Public Shared Function ActualAngebotAbschlag(ID_KOPF As Integer, strRelation As String) As Integer
        Dim dt As DataTable = Table("SELECT ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,ISNULL(WERT,0) AS WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,ISNULL(MWST_WIE_HOLZ,0) AS MWST_WIE_HOLZ,ISNULL(SKONTO,0) AS SKONTO,WHEN_0_UNTERDRUCK,ISNULL(BASISWERT_VON,0) AS BASISWERT_VON,ISNULL(BASISWERT_BIS,0) AS BASISWERT_BIS,ERLOESRELEVANT FROM ANGEBOT_ABSCHLAG WHERE ID_ANGEBOT_KOPF = " & ID_KOPF & " ORDER BY LINE")
        Return ActualAbschlag(strRelation, dt)
    End Function


    Private Shared Function ActualAbschlag(strRelation As String, ByRef dt1 As DataTable) As Integer
        Dim ID_MODELS As Integer = 0
        ' A header with no discount lines never matches a model, and the stored procedure is not
        ' called.
        If dt1.Rows.Count = 0 Then Return ID_MODELS
        ' The candidate models come from the stored procedure, filtered by the current user, their
        ' ACL and the relation name.
        Dim dt As DataTable = Table("midetor_MODELS_REL_SEL",
                                    {ParBindInt32("ID_USER", C_SharedData.ID_User),
                                    ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                    ParBindNVarCh("RELATION", 70, strRelation)})
        For r As Integer = 0 To dt.Rows.Count - 1
            Dim bolGleich As Boolean = True
            ' This runs one query per candidate. Both lists are ordered by LINE, so row l of one
            ' list is compared only with row l of the other.
            Dim dt2 As DataTable = Table("SELECT ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,ISNULL(WERT,0) AS WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,ISNULL(MWST_WIE_HOLZ, 0) As MWST_WIE_HOLZ,ISNULL(SKONTO, 0) As SKONTO,WHEN_0_UNTERDRUCK,ISNULL(BASISWERT_VON,0) AS BASISWERT_VON,ISNULL(BASISWERT_BIS,0) AS BASISWERT_BIS,ERLOESRELEVANT FROM MODELS_ABSCHLAG WHERE ID_MODELS = " & dt.Rows(r).Item("ID") & " ORDER BY LINE")
            If dt1.Rows.Count = dt2.Rows.Count Then
                For l As Integer = 0 To dt1.Rows.Count - 1
                    ' Text-like columns are compared through ToString, so DBNull and an empty
                    ' string count as equal. WERT_LINE is not compared. The first differing column
                    ' ends the row loop for this model.
                    If Not dt1.Rows(l).Item("ID_T_ABSCHLAG_TYP").ToString = dt2.Rows(l).Item("ID_T_ABSCHLAG_TYP").ToString OrElse
                    Not dt1.Rows(l).Item("ID_T_ABSCHLAG").ToString = dt2.Rows(l).Item("ID_T_ABSCHLAG").ToString OrElse
                    Not dt1.Rows(l).Item("LINE").ToString = dt2.Rows(l).Item("LINE").ToString OrElse
                    Not dt1.Rows(l).Item("BEZEICHNUNG").ToString = dt2.Rows(l).Item("BEZEICHNUNG").ToString OrElse
                    Not dt1.Rows(l).Item("WERT") = dt2.Rows(l).Item("WERT") OrElse
                    Not dt1.Rows(l).Item("SUBSET_DEF").ToString = dt2.Rows(l).Item("SUBSET_DEF").ToString OrElse
                    Not dt1.Rows(l).Item("ID_T_MWST").ToString = dt2.Rows(l).Item("ID_T_MWST").ToString OrElse
                    Not dt1.Rows(l).Item("MWST_WIE_HOLZ") = dt2.Rows(l).Item("MWST_WIE_HOLZ") OrElse
                    Not dt1.Rows(l).Item("WHEN_0_UNTERDRUCK") = dt2.Rows(l).Item("WHEN_0_UNTERDRUCK") OrElse
                    Not dt1.Rows(l).Item("BASISWERT_VON") = dt2.Rows(l).Item("BASISWERT_VON") OrElse
                    Not dt1.Rows(l).Item("BASISWERT_BIS") = dt2.Rows(l).Item("BASISWERT_BIS") OrElse
                    Not dt1.Rows(l).Item("ERLOESRELEVANT") = dt2.Rows(l).Item("ERLOESRELEVANT") OrElse
                    Not dt1.Rows(l).Item("SKONTO") = dt2.Rows(l).Item("SKONTO") Then bolGleich = False : Exit For
                Next l
            Else
                bolGleich = False
            End If
            ' The first full match wins. For example, a header with 3 lines against model 7 (2
            ' lines) and model 9 (3 equal lines) returns 9.
            If bolGleich Then ID_MODELS = dt.Rows(r).Item("ID") : Exit For
        Next r
        Return ID_MODELS
    End Function

    Public Shared Sub SaveRechAbschlag(ID_RECH_KOPF As Integer, ID_MODELS As Integer)
        ' RECH_ABSCHLAG_HAB rows are found through their RECH_ABSCHLAG IDs, so they must be
        ' deleted before the parent rows, or the subquery finds nothing.
        ExecuteSQL("DELETE FROM RECH_ABSCHLAG_HAB WHERE ID_RECH_ABSCHLAG IN (SELECT ID FROM RECH_ABSCHLAG WHERE ID_RECH_KOPF = " & ID_RECH_KOPF & ")")
        ExecuteSQL("DELETE FROM RECH_ABSCHLAG WHERE ID_RECH_KOPF = " & ID_RECH_KOPF)
        ' A model ID of 0 only clears the header's discount lines.
        If ID_MODELS <> 0 Then
            ' The LEFT JOIN keeps model lines whose ID_T_ABSCHLAG has no T_ABSCHLAG row; their KLR
            ' and account columns are inserted as NULL.
            ExecuteSQL("INSERT INTO RECH_ABSCHLAG (ID_RECH_KOPF,ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS,ERLOESRELEVANT,ID_T_KLR_KOSTENTRAEGER,ID_T_KLR_TAETIGKEIT,ID_T_KLR_KOSTENART,ID_T_KLR_ERLOSART,ID_T_KONTO_AUFWAND,ID_T_KONTO_ERLOS) SELECT " & ID_RECH_KOPF & ",MODELS_ABSCHLAG.ID_T_ABSCHLAG_TYP,MODELS_ABSCHLAG.ID_T_ABSCHLAG,MODELS_ABSCHLAG.LINE,MODELS_ABSCHLAG.BEZEICHNUNG,MODELS_ABSCHLAG.WERT,MODELS_ABSCHLAG.WERT_LINE,MODELS_ABSCHLAG.SUBSET_DEF,MODELS_ABSCHLAG.ID_T_MWST,MODELS_ABSCHLAG.MWST_WIE_HOLZ,MODELS_ABSCHLAG.SKONTO,MODELS_ABSCHLAG.WHEN_0_UNTERDRUCK,MODELS_ABSCHLAG.BASISWERT_VON,MODELS_ABSCHLAG.BASISWERT_BIS,MODELS_ABSCHLAG.ERLOESRELEVANT,T_ABSCHLAG.ID_T_KLR_KOSTENTRAEGER,T_ABSCHLAG.ID_T_KLR_TAETIGKEIT,T_ABSCHLAG.ID_T_KLR_KOSTENART,T_ABSCHLAG.ID_T_KLR_ERLOSART,T_ABSCHLAG.ID_T_KONTO_AUFWAND,T_ABSCHLAG.ID_T_KONTO_ERLOS FROM MODELS_ABSCHLAG LEFT JOIN T_ABSCHLAG ON T_ABSCHLAG.ID = MODELS_ABSCHLAG.ID_T_ABSCHLAG WHERE MODELS_ABSCHLAG.ID_MODELS = " & ID_MODELS & " ORDER BY MODELS_ABSCHLAG.LINE")
        End If
    End Sub

    ''' <summary>
    ''' Replaces the offer's lines with a copy of the model's lines. Unlike the invoice version, it
    ''' has no HAB table to clear and no T_ABSCHLAG columns to copy.
    ''' </summary>
    Public Shared Sub SaveAngebotAbschlag(ID_KOPF As Integer, ID_MODELS As Integer)
        ExecuteSQL("DELETE FROM ANGEBOT_ABSCHLAG WHERE ID_ANGEBOT_KOPF = " & ID_KOPF)
        If ID_MODELS <> 0 Then
            ExecuteSQL("INSERT INTO ANGEBOT_ABSCHLAG (ID_ANGEBOT_KOPF,ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS,ERLOESRELEVANT) SELECT " & ID_KOPF & ",ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS,ERLOESRELEVANT FROM MODELS_ABSCHLAG WHERE ID_MODELS = " & ID_MODELS & " ORDER BY LINE")
        End If
    End Sub

    ''' <summary>
    ''' Same replace-then-copy pattern as SaveAngebotAbschlag, keyed on ID_VERTRAG_KOPF.
    ''' </summary>
    Public Shared Sub SaveVertragAbschlag(ID_VERTRAG_KOPF As Integer, ID_MODELS As Integer)
        ExecuteSQL("DELETE FROM VERTRAG_ABSCHLAG WHERE ID_VERTRAG_KOPF = " & ID_VERTRAG_KOPF)
        If ID_MODELS <> 0 Then
            ExecuteSQL("INSERT INTO VERTRAG_ABSCHLAG (ID_VERTRAG_KOPF,ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS,ERLOESRELEVANT) SELECT " & ID_VERTRAG_KOPF & ",ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS,ERLOESRELEVANT FROM MODELS_ABSCHLAG WHERE ID_MODELS = " & ID_MODELS & " ORDER BY LINE")
        End If
    End Sub


End Class
