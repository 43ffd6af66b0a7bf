'interne (zum Report bzw. HFile gehörende) Funktionen
Public Class C_LocRep

    ' MeldungText(,,)
    Protected Friend Shared Function MeldungText(pKod As String) As String
        ' An empty code falls back to "FE-GL-10". A code can carry arguments in braces. For
        ' example, "AB-CD-01{x}{y}" splits into "AB-CD-01", "x}" and "y}", and only the first part
        ' is looked up.
        If pKod.ToString = "" Then pKod = "FE-GL-10"
        Dim arr As String() = Split(pKod, "{")
        Dim _Qu As String
        Dim Tab As DataTable, i As Integer
        _Qu = "wfp_MELDUNGTEXT_SEL"
        ' The text is looked up by the session language and the bare code. The code is bound as an
        ' 8-character parameter.
        Tab = DALReport.C_Data.Table(_Qu, {DALReport.C_Data.ParBindNVarCh("LANGUAGE", 3, C_RepSharedData.Language),
                                             DALReport.C_Data.ParBindNVarCh("NUMMER", 8, arr(0))})
        If Tab.Rows.Count = 0 Then
            ' An unknown code does not throw. The result is a readable placeholder instead.
            MeldungText = arr(0) & " is NOT DEFINED"
        Else
            MeldungText = Tab.Rows(0)(0).ToString
        End If
        Tab = Nothing
        For i = 1 To UBound(arr)
            ' Each argument has its trailing "}" cut off and replaces the placeholder {i-1}. In
            ' the example above, "{0}" becomes "x" and "{1}" becomes "y".
            MeldungText = Replace(MeldungText, String.Format("{{{0}}}", i - 1), Left(arr(i), Len(arr(i)) - 1))
        Next
    End Function
    'LoadColString(0,,)
    Protected Friend Shared Function LoadColString(ByVal pTypString As Integer, ByVal pIdStrings As String, Optional ByVal pLanguage As String = "") As Collection
        Dim arr() As String = pIdStrings.Split({","}, StringSplitOptions.None)
        ' The ids are collected here without duplicates. Each id becomes a key in the returned
        ' Collection, which rejects repeated keys. Entries that are not numeric and zeros are
        ' skipped.
        Dim arrunChecked As Integer() = New Integer(0) {}
        Dim Tab As DataTable
        Dim i As Integer, ia As Integer, a As Integer, t As String

        LoadColString = New Collection
        For i = 0 To UBound(arr)
            If IsNumeric(arr(i)) AndAlso arr(i) <> 0 Then
                If arrunChecked(0) = 0 Then arrunChecked(0) = CInt(arr(i))
                For a = 0 To UBound(arrunChecked, 1)
                    If arrunChecked(a) = arr(i) Then Exit For
                Next a
                If a > UBound(arrunChecked) Then
                    ReDim Preserve arrunChecked(a)
                    arrunChecked(a) = arr(i)
                End If
            End If
        Next i
        ' The array grows to a whole number of ten-slot blocks, and unused slots stay 0. For
        ' example, three ids give slots 0 to 9.
        ReDim Preserve arrunChecked(((UBound(arrunChecked, 1) + 1) \ 10) * 10 + 9)
        ' Each block of ten ids is sent as one comma-separated list. The padding zeros go with it.
        For i = 0 To UBound(arrunChecked, 1) \ 10
            t = arrunChecked(10 * i + 0) & "," & arrunChecked(10 * i + 1) & "," & arrunChecked(10 * i + 2) & "," _
                & arrunChecked(10 * i + 3) & "," & arrunChecked(10 * i + 4) & "," & arrunChecked(10 * i + 5) & "," _
                & arrunChecked(10 * i + 6) & "," & arrunChecked(10 * i + 7) & "," & arrunChecked(10 * i + 8) & "," _
                & arrunChecked(10 * i + 9)
            Tab = DALReport.C_Data.Table("wfp_LOAD_COL_STRING_SEL", {DALReport.C_Data.ParBindNVarCh("LANGUAGE", 3, If(pLanguage = "", C_RepSharedData.Language, pLanguage)),
                                         DALReport.C_Data.ParBindInt32("TYP", pTypString),
                                         DALReport.C_Data.ParBindNVarCh("ID_STRINGS", 3000, t)})
            For ia = 0 To Tab.Rows.Count - 1
                For a = 0 To 9
                    ' Each id that comes back is cleared to 0. Ids that are still nonzero after
                    ' the rows are read were not found.
                    If Tab.Rows(ia)("ID") = arrunChecked(10 * i + a) Then
                        arrunChecked(10 * i + a) = 0
                    End If
                Next a
                ' Each text is keyed by its id taken from column 0.
                LoadColString.Add(Tab.Rows(ia)(1).ToString, Tab.Rows(ia)(0).ToString)
            Next ia
            For a = 0 To 9
                ' Ids with no row still get an entry, keyed by the id, so that every lookup key
                ' exists.
                If arrunChecked(10 * i + a) <> 0 Then LoadColString.Add(String.Format("ID={0} is NOT DEFINED", arrunChecked(10 * i + a)), arrunChecked(10 * i + a).ToString)
            Next a
            Tab = Nothing
        Next i


    End Function
End Class
