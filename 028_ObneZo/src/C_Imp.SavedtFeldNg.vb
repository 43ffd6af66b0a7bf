' Copies values from the loaded XML data set into target fields, driven by the mapping rows in
' dtFeld. It first finds the Los and Polter rows whose names match the arguments. It then walks
' every mapping row, picks the source row by the row's XML table name, and reads the mapped field
' as text. Each value goes to SavedtFeld together with the unchanged ID arguments.
Partial Public Class C_Imp

    Sub SavedtFeld_Ng(ByVal ID_ADR_WALDB As Integer, ByVal ID_MODELS As Integer, ByVal ID_HAB_KOPF As Integer, _
                    ByVal ID_HAB_LOS_KOPF As Integer, ByVal ID_POLTER As Integer, ByVal ID_HAB As Integer, _
                    ByVal Los As String, ByVal Polter As String, ByVal posHolz As Integer, ByVal posSektion As Integer)

        Dim iPolter As Integer
        ' Stays -1 when Los is empty, the table is absent or nothing matches. The loop never exits
        ' early, so the last match wins: for rows "A","B","A" and Los "A", iLos ends as 2.
        Dim iLos As Integer = -1

        If Los <> "" AndAlso dsXML.Tables.Contains("Los") Then
            For i As Integer = 0 To dsXML.Tables("Los").Rows.Count - 1
                If dsXML.Tables("Los").Rows(i).Item("LOS").ToString = Los Then
                    iLos = i
                End If
            Next
        End If


        ' Found the same way as iLos, with the last match winning and -1 for no match.
        iPolter = -1
        If Polter <> "" AndAlso dsXML.Tables.Contains("Polter") Then
            For i As Integer = 0 To dsXML.Tables("Polter").Rows.Count - 1
                If dsXML.Tables("Polter").Rows(i).Item("POLTER").ToString = Polter Then
                    iPolter = i
                End If
            Next
        End If

        ' Each mapping row gives exactly one SavedtFeld call, even when wert stays empty.
        For ir As Integer = 0 To dtFeld.Rows.Count - 1
            Dim wert As String = ""

            Select Case dtFeld.Rows(ir).Item("TABLE_XML")
                Case "Sektionsvermessung"
                    ' A position of -1 means no section row; unlike Holz, the table and column are
                    ' not checked first.
                    If posSektion <> -1 Then
                        wert = dsXML.Tables(dtFeld.Rows(ir).Item("TABLE_XML")).Rows(posSektion).Item(dtFeld.Rows(ir).Item("FIELD_XML")).ToString
                    End If
                Case "Los"
                    If iLos <> -1 Then
                        wert = dsXML.Tables(dtFeld.Rows(ir).Item("TABLE_XML")).Rows(iLos).Item(dtFeld.Rows(ir).Item("FIELD_XML")).ToString
                    End If
                Case "Polter"
                    If iPolter <> -1 Then
                        wert = dsXML.Tables(dtFeld.Rows(ir).Item("TABLE_XML")).Rows(iPolter).Item(dtFeld.Rows(ir).Item("FIELD_XML")).ToString
                    End If
                Case "Holz"
                    ' Holz checks that the table and column exist; if either is missing, an
                    ' empty value is saved.
                    If posHolz <> -1 AndAlso dsXML.Tables.Contains(dtFeld.Rows(ir).Item("TABLE_XML")) Then
                        If dsXML.Tables(dtFeld.Rows(ir).Item("TABLE_XML")).Columns.contains(dtFeld.Rows(ir).Item("FIELD_XML")) Then
                            wert = dsXML.Tables(dtFeld.Rows(ir).Item("TABLE_XML")).Rows(posHolz).Item(dtFeld.Rows(ir).Item("FIELD_XML")).ToString
                        End If
                    End If
                Case Else
                    ' FIXVALUE with no XML field takes the constant from the mapping row. Any
                    ' other table is read from its first row, if the table exists and has rows.
                    If dtFeld.Rows(ir).Item("TABLE_XML") = "FIXVALUE" AndAlso dtFeld.Rows(ir).Item("FIELD_XML") = "" Then
                        wert = dtFeld.Rows(ir).Item("FIXVALUE").ToString
                    ElseIf dsXML.Tables.Contains(dtFeld.Rows(ir).Item("TABLE_XML")) AndAlso dsXML.Tables(dtFeld.Rows(ir).Item("TABLE_XML")).Rows.Count > 0 Then
                        wert = dsXML.Tables(dtFeld.Rows(ir).Item("TABLE_XML")).Rows(0).Item(dtFeld.Rows(ir).Item("FIELD_XML")).ToString
                    End If

            End Select

            ' The value goes to the FIELD_WFP column of the TABLE_WFP table named in the same
            ' mapping row.
            SavedtFeld(ID_ADR_WALDB, ID_MODELS, ID_HAB_KOPF, ID_HAB_LOS_KOPF, ID_POLTER, ID_HAB, wert, dtFeld.Rows(ir).Item("FIELD_WFP"), dtFeld.Rows(ir).Item("TABLE_WFP"))
        Next
    End Sub
End Class
