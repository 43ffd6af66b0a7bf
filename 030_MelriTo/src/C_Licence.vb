' Reads, checks and produces licence data stored in the LIZENZ_KEY and LIZENZ_MODULE tables.
' Company name and address are encrypted with a cipher keyed by the first five characters of the
' licence key. Each module count is encrypted with characters six to eight of that key joined to
' the module code. Lizenz and Lizenz_Modul read and verify stored values, while Lizenz_Crypt and
' Lizenz_Modul_Crypt produce the matching ciphertexts, so both sides must take the same key
' slices. Lizenz_Modul also clears stored module keys that no longer match their counts and
' returns SQL text built from the module list in LizenzKod.
Imports WfpLoc
Imports WfpDAL
Imports PelviRio
Public Class C_Licence

    ''' <summary>
    ''' Fills the five ByRef arguments from the first LIZENZ_KEY row only; with no row all come back
    ''' empty, and the key itself is returned as stored.
    ''' </summary>
    Public Sub Lizenz(ByRef pKeyByRef As String, ByRef pNameByRef As String, ByRef pStrasseByRef As String, ByRef pPlzByRef As String, ByRef pOrtByRef As String)

        Dim gTable As DataTable

        gTable = C_Data.Table("SELECT LIZENZ_KEY,FIRMA_NAME,FIRMA_STRASSE,FIRMA_PLZ,FIRMA_ORT FROM LIZENZ_KEY")

        If gTable.Rows.Count = 0 Then
            pKeyByRef = ""
            pNameByRef = ""
            pStrasseByRef = ""
            pPlzByRef = ""
            pOrtByRef = ""
        Else
            pKeyByRef = gTable.Rows(0)("LIZENZ_KEY").ToString
            ' Only the first five key characters feed the cipher, e.g. key ABCDEFGH uses ABCDE, so
            ' Lizenz_Crypt needs a password with the same prefix for the values to decrypt here.
            Dim gcryption As New c_cryption3Des(Mid(pKeyByRef, 1, 5))
            Try
                pNameByRef = gcryption.DecryptData(gTable.Rows(0)("FIRMA_NAME").ToString)
                pStrasseByRef = gcryption.DecryptData(gTable.Rows(0)("FIRMA_STRASSE").ToString)
                pPlzByRef = gcryption.DecryptData(gTable.Rows(0)("FIRMA_PLZ").ToString)
                pOrtByRef = gcryption.DecryptData(gTable.Rows(0)("FIRMA_ORT").ToString)
            Catch ex As System.Security.Cryptography.CryptographicException
                pNameByRef = "The data could not be decrypted."
                pStrasseByRef = "The data could not be decrypted."
                pPlzByRef = ""
                pOrtByRef = "The data could not be decrypted."
            End Try
        End If

        gTable = Nothing

    End Sub

    ''' <summary>
    ''' Encrypts the four address values in place, giving text that Lizenz can decrypt when
    ''' pPassword starts with the same five characters as the stored licence key.
    ''' </summary>
    Public Sub Lizenz_Crypt(ByVal pPassword As String, ByRef pNameByRef As String, ByRef pStrasseByRef As String, ByRef pPlzByRef As String, ByRef pOrtByref As String)
        Dim gcryption As New c_cryption3Des(Mid(pPassword, 1, 5))
        pNameByRef = gcryption.EncryptData(pNameByRef)
        pStrasseByRef = gcryption.EncryptData(pStrasseByRef)
        pPlzByRef = gcryption.EncryptData(pPlzByRef)
        pOrtByref = gcryption.EncryptData(pOrtByref)
    End Sub

    Public Function Lizenz_Modul() As String
        Dim gResultTable As String = ""
        Dim gMasterKey As String = ""
        Dim gTable As DataTable
        Dim gModul As ArrayList
        Dim gSQL As String

        gTable = C_Data.Table("SELECT LIZENZ_KEY FROM LIZENZ_KEY")
        ' The master part is characters six to eight of the licence key, e.g. ABCDEFGHIJ gives
        ' FGH; a missing row or empty key leaves it empty.
        If gTable.Rows.Count > 0 Then
            If gTable.Rows(0)(0).ToString <> "" Then gMasterKey = Mid(gTable.Rows(0)(0).ToString, 6, 3)
        End If
        gTable = Nothing

        gModul = LizenzKod()

        ' Builds an inline table with one row per module, numbered from 1 so the final ORDER BY
        ' keeps LizenzKod order; quotes are doubled because the texts go into string literals.
        gSQL = ""
        For i As Integer = 0 To gModul.Count - 1
            gSQL = gSQL & IIf(gSQL = "", "", " UNION ALL ") & "SELECT " & i + 1 & " AS ID,'" & Replace(CStr(gModul(i)(0)), "'", "''") & "' AS MODULE,'" & Replace(CStr(gModul(i)(1)), "'", "''") & "' AS CAP"
        Next

        ' The LEFT JOIN keeps modules without a LIZENZ_MODULE row, which then arrive with null
        ' ANZAHL, MODULE_KEY and ID.
        gSQL = "SELECT KOPF.CAP,KOPF.MODULE,LIZENZ_MODULE.ANZAHL,LIZENZ_MODULE.MODULE_KEY,LIZENZ_MODULE.ID FROM (" & gSQL & ") KOPF LEFT JOIN LIZENZ_MODULE ON LIZENZ_MODULE.MODULE = KOPF.MODULE ORDER BY KOPF.ID"

        gTable = C_Data.Table(gSQL)

        For i As Integer = 0 To gTable.Rows.Count - 1
            ' gValueControll stays 0 when decryption fails, so a failed check counts as a mismatch
            ' unless the count is also 0.
            Dim gValueControll As Integer = 0
            Dim gValue As Integer = 0

            If Not IsDBNull(gTable.Rows(i)("ANZAHL")) Then
                gValue = CInt(gTable.Rows(i)("ANZAHL"))
            End If

            Dim gKey As String = gTable.Rows(i)("MODULE").ToString

            Try
                ' A stored key passes only if it decrypts, under master part plus module code, to
                ' the stored count; e.g. ANZAHL 3 with a key decrypting to 3 passes, one
                ' decrypting to 5 does not.
                Dim gcryption As New c_cryption3Des(gMasterKey & gTable.Rows(i)("MODULE"))
                Dim gEncrypt = gcryption.EncryptData(gValue)
                gValueControll = gcryption.DecryptData(gTable.Rows(i)("MODULE_KEY"))
            Catch ex As Exception
                If Not IsDBNull(gTable.Rows(i)("ID")) Then
                    C_Data.ExecuteSQL("UPDATE LIZENZ_MODULE SET MODULE_KEY = NULL WHERE ID = " & gTable.Rows(i)("ID"))
                End If
            End Try

            ' Mismatched keys are removed from the database, not just hidden, so later reads see
            ' them as null.
            If gValueControll <> gValue Then
                C_Data.ExecuteSQL("UPDATE LIZENZ_MODULE SET MODULE_KEY = NULL WHERE ID = " & gTable.Rows(i)("ID"))
            End If

            ' Each module becomes one SELECT with code, caption, count (NULL for 0) and the key
            ' only when it verified, joined with UNION ALL.
            gResultTable = gResultTable & IIf(gResultTable = "", "", " UNION ALL ") & "SELECT '" & Replace(CStr(gTable.Rows(i)("MODULE")), "'", "''") & "' AS MODULE," _
                                              & "'" & Replace(CStr(gTable.Rows(i)("CAP")), "'", "''") & "' AS CAP," _
                                              & IIf(gValue = 0, "NULL", gValue) & " AS ANZAHL," _
                                              & IIf(gValueControll <> 0 And gValueControll = gValue, "'" & Replace(gTable.Rows(i)("MODULE_KEY").ToString, "'", "''") & "'", "NULL") & " AS MODULE_KEY"
        Next

        gTable = Nothing

        Return gResultTable

    End Function

    ''' <summary>
    ''' Uses the same key slice as Lizenz_Modul, e.g. password ABCDEFGHIJ and module LAGER give key
    ''' text FGHLAGER; a count of 0 gives an empty string.
    ''' </summary>
    Public Function Lizenz_Modul_Crypt(ByVal pPassword As String, ByVal pModul As String, ByVal pAnzahl As Integer) As String
        If pAnzahl = 0 Then
            Return ""
        Else
            Dim gcryption As New c_cryption3Des(Mid(pPassword, 6, 3) & pModul)
            Return gcryption.EncryptData(pAnzahl)
        End If
    End Function

    ''' <summary>
    ''' Returns code and caption pairs in display order; element 0 is the code joined against
    ''' LIZENZ_MODULE.MODULE.
    ''' </summary>
    Private Function LizenzKod() As ArrayList
        Dim gTextColl As Collection = Localization.LoadColString(0, "296,1174,1175,1553,1650,1679,1741,1742,1743,1744,1745,1746,1747,1748,1749,1750,2177,2481,2976,3007,3008,3373,3969", "")
        Dim gResult As New ArrayList

        gResult.Add(New Object() {"BASIS", gTextColl("296")})
        gResult.Add(New Object() {"WPF", gTextColl("1174")})
        gResult.Add(New Object() {"TAPI", gTextColl("1175")})
        gResult.Add(New Object() {"IMP_XML", gTextColl("1742")})
        gResult.Add(New Object() {"FREIOBJEKTE", gTextColl("1743")})
        gResult.Add(New Object() {"RECHFA_ARTIKEL", gTextColl("1744")})
        gResult.Add(New Object() {"HOLZVERTRAGE_ABR", gTextColl("1745")})
        gResult.Add(New Object() {"RECHFA_ABR", gTextColl("1746")})
        gResult.Add(New Object() {"HOLZVERTRAGE", gTextColl("1747")})
        gResult.Add(New Object() {"RECHFA", gTextColl("1750")})
        gResult.Add(New Object() {"FOERDERUNG", gTextColl("2976")})
        gResult.Add(New Object() {"HAB", gTextColl("1748")})
        gResult.Add(New Object() {"LAGER", gTextColl("3969")})

        ' One product name gets only the thirteen base modules; every other product also gets
        ' eleven more.
        Select Case Application.ProductName
            Case "WinforstPro NG PHA"

            Case Else
                gResult.Add(New Object() {"STEH", gTextColl("1741")})
                gResult.Add(New Object() {"AUFTRAGS", gTextColl("1553")})
                gResult.Add(New Object() {"LOGISTIK", gTextColl("2177")})
                gResult.Add(New Object() {"LOHN", gTextColl("1650")})
                gResult.Add(New Object() {"BELEG", gTextColl("1679")})
                gResult.Add(New Object() {"QGIS", gTextColl("1749")})
                ' Uses a fixed caption instead of localized text, in a String array; Lizenz_Modul
                ' reads it like the others through indexes 0 and 1.
                gResult.Add(New String() {"BEV_SERVICE", "BEV Schnittstelle$"})
                gResult.Add(New Object() {"KLR", gTextColl("2481")})
                gResult.Add(New Object() {"PLAN_BETRIEB", gTextColl("3007")})
                gResult.Add(New Object() {"PLAN_MASSNAHME", gTextColl("3008")})
                gResult.Add(New Object() {"MAILVERSAND", gTextColl("3373")})
        End Select

        Return gResult

    End Function

End Class
