' Copies a value into the "ID_AUFTRAG_KOPF" target field by reading the field-mapping table dtFeld
' and pulling the source value from the loaded DataSet dsXML. Each CheckFeld variant walks the
' dsXML tables of one input layout, resolves each mapping row's TABLE_XML/FIELD_XML (or FIXVALUE)
' to a string, and hands non-empty strings to SavedtFeld along with the row's FIELD_WFP and
' TABLE_WFP. The variants share one result scheme: 0 when nothing was saved, 2 after a successful
' save, and -1 once a save fails. On -1 each fills errTxt from message FE-IE-06 and, unless
' bolAutomat is set, also shows a stop box naming strFileName.
Partial Public Class C_Imp

    ''' <summary>
    ''' Visits every row of five detail tables in a fixed order. For each row it finds the matching
    ''' LOS header row and saves the first non-empty mapped value. Returns -1 if any save fails,
    ''' which stops all loops at once. Otherwise it returns 2 if at least one save succeeded and 0
    ''' if none did.
    ''' </summary>
    Public Function CheckFeld_Wfp(ByRef errTxt As String, bolAutomat As Boolean) As Integer

        Dim strTxt As String
        strTxt = ""

        CheckFeld_Wfp = 0

        ' The order is RUNDHOLZ, SCHICHT, MANTELVERMESSUNG, SUMMEN, GEWICHT; each of these tables
        ' and the LOS table must exist in dsXML.
        For i As Integer = 1 To 5

            Dim strTable As String
            strTable = ""

            Select Case i
                Case 1
                    strTable = "RUNDHOLZ"
                Case 2
                    strTable = "SCHICHT"
                Case 3
                    strTable = "MANTELVERMESSUNG"
                Case 4
                    strTable = "SUMMEN"
                Case 5
                    strTable = "GEWICHT"
            End Select

            With dsXML.Tables(strTable)

                For ii As Integer = 0 To .Rows.Count - 1

                    Dim ind_Kopf As Integer
                    ind_Kopf = -1

                    ' The loop has no early exit, so when several LOS rows share the key the last
                    ' one wins; ind_Kopf stays -1 if none match.
                    For iii As Integer = 0 To dsXML.Tables("LOS").Rows.Count - 1
                        If dsXML.Tables("LOS").Rows(iii)("LOS").ToString = .Rows(ii)("LOS").ToString Then
                            ind_Kopf = iii
                        End If
                    Next

                    ' Only the index for the table being scanned carries the row number; the rest
                    ' stay -1. Example: i = 3, ii = 4 gives ind_Mantel = 4 and -1 for the others,
                    ' so a mapping that points at another detail table yields an empty string.
                    Dim ind_Rund As Integer = IIf(i = 1, ii, -1)
                    Dim ind_Schic As Integer = IIf(i = 2, ii, -1)
                    Dim ind_Mantel As Integer = IIf(i = 3, ii, -1)
                    Dim ind_Summ As Integer = IIf(i = 4, ii, -1)
                    Dim ind_Gew As Integer = IIf(i = 5, ii, -1)

                    For iii As Integer = 0 To dtFeld.Rows.Count - 1
                        If dtFeld.Rows(iii)("FIELD_WFP") = "ID_AUFTRAG_KOPF" Then

                            ' Mappings whose source is "Ziel-HAB-Name" take an externally supplied
                            ' value and are handled by CheckFeld_Wfp2.
                            If dtFeld.Rows(iii)("TABLE_XML") <> "Ziel-HAB-Name" Then

                                ' Reset per mapping so a value from an earlier mapping row is
                                ' never saved twice.
                                strTxt = ""

                                Select Case dtFeld.Rows(iii)("TABLE_XML")

                                    ' HAB is read from its first row only, whatever detail row is
                                    ' current.
                                    Case Is = "HAB"
                                        strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(0).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                    Case Is = "LOS"
                                        ' Without a matching LOS header the value stays empty and
                                        ' this mapping is skipped.
                                        If ind_Kopf <> -1 Then
                                            strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(ind_Kopf).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                        End If
                                    Case Is = "RUNDHOLZ"
                                        If ind_Rund <> -1 Then
                                            strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(ind_Rund).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                        End If
                                    Case Is = "SCHICHT"
                                        If ind_Schic <> -1 Then
                                            strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(ind_Schic).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                        End If
                                    Case Is = "MANTELVERMESSUNG"
                                        If ind_Mantel <> -1 Then
                                            strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(ind_Mantel).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                        End If
                                    Case Is = "SUMMEN"
                                        If ind_Summ <> -1 Then
                                            strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(ind_Summ).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                        End If
                                    Case Is = "GEWICHT"
                                        If ind_Gew <> -1 Then
                                            strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(ind_Gew).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                        End If
                                    Case Is = "FIXVALUE"
                                        ' A FIXVALUE mapping with an empty FIELD_XML saves the
                                        ' constant from the mapping row itself instead of reading
                                        ' dsXML.
                                        If dtFeld.Rows(iii)("FIELD_XML") = "" Then
                                            strTxt = dtFeld.Rows(iii)("FIXVALUE").ToString
                                        Else
                                            strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(0).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                        End If
                                    ' Any other source table is read from its first row.
                                    Case Else
                                        strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(0).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                End Select

                                ' Empty values are not saved, and the next mapping row is tried
                                ' instead.
                                If strTxt <> "" Then

                                    ' Exit For leaves only the mapping loop, so after a success
                                    ' the next detail row is still processed. A later row can save
                                    ' again, or can turn the result into -1.
                                    If SavedtFeld(0, 0, 1, 1, 1, 1, strTxt, dtFeld.Rows(iii)("FIELD_WFP"), dtFeld.Rows(iii)("TABLE_WFP")) = True Then
                                        CheckFeld_Wfp = 2
                                        Exit For
                                    Else
                                        CheckFeld_Wfp = -1
                                        Exit For
                                    End If

                                End If

                            End If

                        End If

                    Next

                    ' Passes a failure up through the row loop so the failing value stays in
                    ' strTxt.
                    If CheckFeld_Wfp = -1 Then
                        Exit For
                    End If

                Next
            End With

            ' Passes a failure up through the table loop as well, so no further tables are
            ' scanned.
            If CheckFeld_Wfp = -1 Then
                Exit For
            End If

        Next

        ' strTxt still holds the value that failed, because every loop exits right after the
        ' failed save.
        If CheckFeld_Wfp = -1 Then

            ' The first placeholder stays empty in errTxt; only the message box puts the file name
            ' there.
            errTxt = WfpLocCore.C_Loc.MeldungText("FE-IE-06{}{" & strTxt & "}")

            ' With bolAutomat set, the caller receives only errTxt and no dialog is shown.
            If bolAutomat = False Then
                LanviVo.C_MssgBox.Meldung("FE-IE-06{" & strFileName & vbNewLine & "}{" & strTxt & "}", LanviVo.ucMssgBoxTyp.Stop, "", "")
            End If

        End If


    End Function

    ''' <summary>
    ''' Saves the caller's Value for the first ID_AUFTRAG_KOPF mapping whose source is
    ''' "Ziel-HAB-Name". Returns 0 when no such mapping exists, 2 on success and -1 on failure.
    ''' </summary>
    Public Function CheckFeld_Wfp2(Value As String, ByRef errTxt As String, bolAutomat As Boolean) As Integer

        CheckFeld_Wfp2 = 0

        For ii As Integer = 0 To dtFeld.Rows.Count - 1
            If dtFeld.Rows(ii)("FIELD_WFP") = "ID_AUFTRAG_KOPF" Then

                If dtFeld.Rows(ii)("TABLE_XML") = "Ziel-HAB-Name" Then

                    ' Value goes to SavedtFeld as is, without the empty-string check the other
                    ' variants use.
                    If SavedtFeld(0, 0, 1, 1, 1, 1, Value, dtFeld.Rows(ii)("FIELD_WFP"), dtFeld.Rows(ii)("TABLE_WFP")) = True Then
                        CheckFeld_Wfp2 = 2
                        Exit For
                    Else
                        CheckFeld_Wfp2 = -1
                        Exit For
                    End If

                End If

            End If
        Next

        If CheckFeld_Wfp2 = -1 Then

            errTxt = WfpLocCore.C_Loc.MeldungText("FE-IE-06{}{" & Value & "}")

            If bolAutomat = False Then
                LanviVo.C_MssgBox.Meldung("FE-IE-06{" & strFileName & vbNewLine & "}{" & Value & "}", LanviVo.ucMssgBoxTyp.Stop, "", "")
            End If

        End If


    End Function

    ''' <summary>
    ''' Handles the layout whose detail table is "Holz", with optional "Los" and "Polter" parent
    ''' tables linked through the LOS and POLTER columns. The result scheme matches CheckFeld_Wfp:
    ''' -1 stops at the first failed save, and a success only ends the mapping loop for the current
    ''' Holz row.
    ''' </summary>
    Public Function CheckFeld_NG(ByRef errTxt As String, bolAutomat As Boolean) As Integer

        Dim strTxt As String
        strTxt = ""

        CheckFeld_NG = 0

        ' Without a "Holz" table nothing is scanned and the result is 0.
        If dsXML.Tables.Contains("Holz") Then

            With dsXML.Tables("Holz")

                For ii As Integer = 0 To .Rows.Count - 1

                    'Kopf_Index ermitteln

                    Dim ind_Kopf As Integer
                    ind_Kopf = -1
                    'Los-Ebene

                    If .Columns.Contains("LOS") Then
                        ' The parent lookup runs only when the column exists, the row's key is
                        ' non-empty and the parent table is present. Otherwise ind_Kopf stays -1.
                        If .Rows(ii)("LOS").ToString <> "" Then
                            If dsXML.Tables.Contains("Los") Then

                                For iii As Integer = 0 To dsXML.Tables("Los").Rows.Count - 1
                                    If dsXML.Tables("Los").Rows(iii)("LOS").ToString = .Rows(ii)("LOS").ToString Then
                                        ind_Kopf = iii
                                    End If
                                Next

                            End If
                        End If
                    End If

                    Dim ind_Polter As Integer
                    ind_Polter = -1

                    ' Same lookup for the "Polter" parent; the last matching row wins, and the
                    ' index is -1 when there is none.
                    If .Columns.Contains("POLTER") Then
                        If .Rows(ii)("POLTER").ToString <> "" Then
                            If dsXML.Tables.Contains("Polter") Then

                                For iii As Integer = 0 To dsXML.Tables("Polter").Rows.Count - 1
                                    If dsXML.Tables("Polter").Rows(iii)("POLTER").ToString = .Rows(ii)("POLTER").ToString Then
                                        ind_Polter = iii
                                    End If
                                Next

                            End If
                        End If
                    End If

                    ' Always the current Holz row, so "Holz" mappings read from the row being
                    ' processed.
                    Dim ind_Stuecklos As Integer = ii

                    For iii As Integer = 0 To dtFeld.Rows.Count - 1
                        If dtFeld.Rows(iii)("FIELD_WFP") = "ID_AUFTRAG_KOPF" Then

                            strTxt = ""

                            ' Unlike CheckFeld_Wfp, no mapping row is excluded here, so
                            ' "Ziel-HAB-Name" rows reach Case Else.
                            Select Case dtFeld.Rows(iii)("TABLE_XML")

                                ' Parent table names here are mixed case ("Los", "Polter"),
                                ' matching the names used in the lookups above.
                                Case Is = "Los"
                                    If ind_Kopf <> -1 Then
                                        strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(ind_Kopf).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                    End If
                                Case Is = "Polter"
                                    If ind_Polter <> -1 Then
                                        strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(ind_Polter).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                    End If
                                Case Is = "Holz"
                                    If ind_Stuecklos <> -1 Then
                                        strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(ind_Stuecklos).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                    End If
                                Case Is = "FIXVALUE"
                                    If dtFeld.Rows(iii)("FIELD_XML") = "" Then
                                        strTxt = dtFeld.Rows(iii)("FIXVALUE").ToString
                                    Else
                                        strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(0).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                                    End If
                                Case Else
                                    strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(0).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                            End Select

                            If strTxt <> "" Then

                                If SavedtFeld(0, 0, 1, 1, 1, 1, strTxt, dtFeld.Rows(iii)("FIELD_WFP"), dtFeld.Rows(iii)("TABLE_WFP")) = True Then
                                    CheckFeld_NG = 2
                                    Exit For
                                Else
                                    CheckFeld_NG = -1
                                    Exit For
                                End If

                            End If

                        End If

                    Next

                    If CheckFeld_NG = -1 Then
                        Exit For
                    End If

                Next

            End With

        End If

        If CheckFeld_NG = -1 Then

            errTxt = WfpLocCore.C_Loc.MeldungText("FE-IE-06{}{" & strTxt & "}")

            If bolAutomat = False Then
                LanviVo.C_MssgBox.Meldung("FE-IE-06{" & strFileName & vbNewLine & "}{" & strTxt & "}", LanviVo.ucMssgBoxTyp.Stop, "", "")
            End If

        End If


    End Function

    ''' <summary>
    ''' With no As clause the result is an Object holding 0, 2 or -1.
    ''' </summary>
    Public Function CheckFeld_JALVEVIA(ByRef errTxt As String, bolAutomat As Boolean)

        CheckFeld_JALVEVIA = 0

        Dim strTxt As String
        strTxt = ""

        ' There is no detail-table loop: the first ID_AUFTRAG_KOPF mapping with a non-empty value
        ' decides the result, whether the save succeeds or fails.
        For iii As Integer = 0 To dtFeld.Rows.Count - 1
            If dtFeld.Rows(iii)("FIELD_WFP") = "ID_AUFTRAG_KOPF" Then

                strTxt = ""

                Select Case dtFeld.Rows(iii)("TABLE_XML")

                    Case Is = "FIXVALUE"
                        If dtFeld.Rows(iii)("FIELD_XML") = "" Then
                            strTxt = dtFeld.Rows(iii)("FIXVALUE").ToString
                        Else
                            ' Whether the source is a FIXVALUE table or another table, every dsXML
                            ' read in this variant uses row 0.
                            strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(0).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                        End If
                    Case Else
                        strTxt = dsXML.Tables(dtFeld.Rows(iii)("TABLE_XML")).Rows(0).Item(dtFeld.Rows(iii)("FIELD_XML")).ToString
                End Select

                If strTxt <> "" Then

                    If SavedtFeld(0, 0, 1, 1, 1, 1, strTxt, dtFeld.Rows(iii)("FIELD_WFP"), dtFeld.Rows(iii)("TABLE_WFP")) = True Then
                        CheckFeld_JALVEVIA = 2
                        Exit For
                    Else
                        CheckFeld_JALVEVIA = -1
                        Exit For
                    End If

                End If

            End If

        Next

        If CheckFeld_JALVEVIA = -1 Then

            ' strTxt is the value whose save failed, because the loop stops right after it.
            errTxt = WfpLocCore.C_Loc.MeldungText("FE-IE-06{}{" & strTxt & "}")

            If bolAutomat = False Then
                LanviVo.C_MssgBox.Meldung("FE-IE-06{" & strFileName & vbNewLine & "}{" & strTxt & "}", LanviVo.ucMssgBoxTyp.Stop, "", "")
            End If

        End If


    End Function

End Class
