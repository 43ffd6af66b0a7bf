''' <summary>
''' Reads, encrypts and checks the licence data kept in the LIZENZ_KEY and LIZENZ_MODULE tables,
''' using c_cryption3Des objects whose key comes from slices of the stored licence key. Company
''' details are keyed by the first five characters of that key: Lizenz_Crypt encrypts with that
''' slice and Lizenz decrypts with it. Each module count is keyed by characters six to eight plus
''' the module code: Lizenz_Modul_Crypt writes it and Lizenz_Modul checks it. Lizenz_Modul joins the
''' fixed module list from LizenzKod against the stored rows, clears any MODULE_KEY that does not
''' decrypt to the stored count, and returns one SQL SELECT text describing every listed module.
''' </summary>
Public Class C_Licence

    Public Sub Lizenz(ByRef Key As String, ByRef Name As String, ByRef Strasse As String, ByRef PLZ As String, ByRef ORT As String)
        Dim tblLIZENZ_KEY As DataTable
        Dim objLS As CalbeTra.c_cryption3Des
        ' Only the first row is read, so a single licence record is assumed.
        tblLIZENZ_KEY = DorlaVex.C_Data.Table("SELECT LIZENZ_KEY,FIRMA_NAME,FIRMA_STRASSE,FIRMA_PLZ,FIRMA_ORT FROM LIZENZ_KEY")
        If tblLIZENZ_KEY.Rows.Count = 0 Then
            Key = ""
            Name = ""
            Strasse = ""
            PLZ = ""
            ORT = ""
        Else
            Key = tblLIZENZ_KEY.Rows(0)("LIZENZ_KEY").ToString
            ' For a key "ABCDEFGHIJ" the cipher key is "ABCDE", the same slice Lizenz_Crypt must
            ' use for these fields to decrypt.
            objLS = New CalbeTra.c_cryption3Des(Mid(Key, 1, 5))
            Try
                Name = objLS.DecryptData(tblLIZENZ_KEY.Rows(0)("FIRMA_NAME").ToString)
                Strasse = objLS.DecryptData(tblLIZENZ_KEY.Rows(0)("FIRMA_STRASSE").ToString)
                PLZ = objLS.DecryptData(tblLIZENZ_KEY.Rows(0)("FIRMA_PLZ").ToString)
                ORT = objLS.DecryptData(tblLIZENZ_KEY.Rows(0)("FIRMA_ORT").ToString)
            Catch ex As System.Security.Cryptography.CryptographicException
                Name = "The data could not be decrypted."
                Strasse = "The data could not be decrypted."
                PLZ = ""
                ORT = "The data could not be decrypted."
            End Try
        End If
        tblLIZENZ_KEY = Nothing
    End Sub

    Public Shared Sub Lizenz_Crypt(Password As String, ByRef Name As String, ByRef Strasse As String, ByRef PLZ As String, ByRef ORT As String)
        Dim objLS As CalbeTra.c_cryption3Des

        ' Takes the same first five characters of the key as Lizenz, so values encrypted here can
        ' be read back there.
        objLS = New CalbeTra.c_cryption3Des(Mid(Password, 1, 5))
        Name = objLS.EncryptData(Name)
        Strasse = objLS.EncryptData(Strasse)
        PLZ = objLS.EncryptData(PLZ)
        ORT = objLS.EncryptData(ORT)
    End Sub

    Public Function Lizenz_Modul() As String
        ' Decrypt Modulanzahl
        Dim strSQL As String
        Dim tblLIZENZ_KEY As DataTable
        Dim tblLIZENZ_MODULE As DataTable
        Dim strPassword As String
        Dim CounterRecords As Integer
        Dim arrLizenzkod As ArrayList
        Dim Row As Integer
        Dim objLS As CalbeTra.c_cryption3Des
        Dim strCrypt As String
        Dim CounterAnz As Integer
        Dim strMODULE As String
        Dim CRM_ID As Integer
        Dim MODULE_NAME As String
        Dim MODULE_ID As Integer
        Dim ANZAHL As Integer

        Lizenz_Modul = ""
        ' Passwort auslesen
        strPassword = ""
        tblLIZENZ_KEY = DorlaVex.C_Data.Table("SELECT LIZENZ_KEY FROM LIZENZ_KEY")
        If tblLIZENZ_KEY.Rows.Count > 0 Then
            ' Characters six to eight of the key, e.g. "FGH" for "ABCDEFGHIJ". An empty or missing
            ' key leaves the password empty.
            If Not tblLIZENZ_KEY.Rows(0)(0).ToString = "" Then strPassword = Mid(tblLIZENZ_KEY.Rows(0)(0).ToString, 6, 3)
        End If
        tblLIZENZ_KEY = Nothing
        ' Strings laden
        arrLizenzkod = C_Licence.LizenzKod
        ' Module durchfahren
        strMODULE = ""
        For Row = 0 To arrLizenzkod.Count - 1
            ' Builds an inline table with one row per listed module, e.g. "SELECT 1 AS ID,'BASIS'
            ' AS MODULE,'<caption>' AS CAP". The running number keeps the list order.
            strMODULE = strMODULE & IIf(strMODULE = "", "", " UNION ALL ") & "SELECT " & Row + 1 & " AS ID,'" & arrLizenzkod(Row)(0) & "' AS MODULE,'" & arrLizenzkod(Row)(1) & "' AS CAP"
        Next
        ' The LEFT JOIN keeps modules that have no LIZENZ_MODULE row; for those, ANZAHL,
        ' MODULE_KEY and ID are DBNull.
        strMODULE = "SELECT KOPF.CAP,KOPF.MODULE,LIZENZ_MODULE.ANZAHL,LIZENZ_MODULE.MODULE_KEY,LIZENZ_MODULE.ID FROM (" & strMODULE & ") KOPF LEFT JOIN LIZENZ_MODULE ON LIZENZ_MODULE.MODULE = KOPF.MODULE ORDER BY KOPF.ID"
        tblLIZENZ_MODULE = DorlaVex.C_Data.Table(strMODULE)
        For CounterRecords = 0 To tblLIZENZ_MODULE.Rows.Count - 1
            ' Überprüfen, ob korrekter Wert vorhanden ist
            CRM_ID = 0
            ANZAHL = 0
            If Not IsDBNull(tblLIZENZ_MODULE.Rows(CounterRecords)("ANZAHL")) Then
                ANZAHL = CInt(tblLIZENZ_MODULE.Rows(CounterRecords)("ANZAHL"))
            End If
            MODULE_NAME = tblLIZENZ_MODULE.Rows(CounterRecords)("MODULE").ToString
            Try
                ' The key is the three-character slice plus the module code, matching what
                ' Lizenz_Modul_Crypt builds from the full key.
                objLS = New CalbeTra.c_cryption3Des(strPassword & tblLIZENZ_MODULE.Rows(CounterRecords)("MODULE"))
                strCrypt = objLS.EncryptData(ANZAHL)
                ' Any exception in this block, whether from construction, encryption or decrypting
                ' the stored key, leaves CRM_ID at 0 and clears the key in the Catch.
                CRM_ID = objLS.DecryptData(tblLIZENZ_MODULE.Rows(CounterRecords)("MODULE_KEY"))
            Catch
                If Not IsDBNull(tblLIZENZ_MODULE.Rows(CounterRecords)("ID")) Then
                    DorlaVex.C_Data.ExecuteSQL("UPDATE LIZENZ_MODULE SET MODULE_KEY = NULL WHERE ID = " & tblLIZENZ_MODULE.Rows(CounterRecords)("ID"))
                End If
            End Try
            ' The stored key is valid only if it decrypts to the stored count. For ANZAHL 5, a key
            ' decrypting to 5 is kept and anything else is cleared. A module without a row has 0
            ' and 0 and is left alone.
            If Not CRM_ID = ANZAHL Then
                DorlaVex.C_Data.ExecuteSQL("UPDATE LIZENZ_MODULE SET MODULE_KEY = NULL WHERE ID = " & tblLIZENZ_MODULE.Rows(CounterRecords)("ID"))
            End If
            ' Appends one SELECT per module. A count of 0 becomes NULL, and the key is emitted
            ' only when it decrypted to a nonzero matching count. Prefixing "0" turns a missing ID
            ' into 0 and ID 12 into "012", which reads as 12.
            Lizenz_Modul = Lizenz_Modul &
                IIf(Lizenz_Modul = "", "", " UNION ALL ") &
                "SELECT '" & tblLIZENZ_MODULE.Rows(CounterRecords)("MODULE") & "' AS MODULE," &
                "'" & tblLIZENZ_MODULE.Rows(CounterRecords)("CAP") & "' AS CAP," &
                If(ANZAHL = 0, "NULL", ANZAHL) & " AS ANZAHL," &
                If(CRM_ID <> 0 And CRM_ID = ANZAHL, "'" & tblLIZENZ_MODULE.Rows(CounterRecords)("MODULE_KEY").ToString & "'", "NULL") & " AS MODULE_KEY, " &
                "0" & tblLIZENZ_MODULE.Rows(CounterRecords)("ID").ToString & " AS MODULE_ID "
        Next
        tblLIZENZ_MODULE = Nothing
    End Function

    Public Shared Function Lizenz_Modul_Crypt(password As String, Modul As String, Anzahl As Integer) As String
        Dim objLS As CalbeTra.c_cryption3Des

        ' Passwort + Anzahl
        If Anzahl = 0 Then
            ' A zero count yields an empty string instead of an encrypted value.
            Lizenz_Modul_Crypt = ""
        Else
            ' Uses characters six to eight of the password plus the module code, the same key
            ' Lizenz_Modul rebuilds.
            objLS = New CalbeTra.c_cryption3Des(Mid(password, 6, 3) & Modul)
            Lizenz_Modul_Crypt = objLS.EncryptData(Anzahl)
        End If
    End Function

    ''' <summary>
    ''' Returns pairs of module code and caption. Captions are fetched in one LoadColString call and
    ''' looked up by id. The list order becomes the ID and the row order in Lizenz_Modul.
    ''' </summary>
    Private Shared Function LizenzKod() As ArrayList
        Dim CollLizenzKod As Collection
        Dim arrLizenzkod As ArrayList


        ' Kapital laden
        CollLizenzKod = WfpLocCore.C_Loc.LoadColString(0, "296,1174,1175,1553,1650,1679,1741,1742,1743,1744,1745,1746,1747,1748,1749,1750,2177,2481,2976,3007,3008,3373,3969", "")
        arrLizenzkod = New ArrayList
        arrLizenzkod.Add(New Object() {"BASIS", CollLizenzKod("296")})
        arrLizenzkod.Add(New Object() {"WPF", CollLizenzKod("1174")})
        arrLizenzkod.Add(New Object() {"TAPI", CollLizenzKod("1175")})
        arrLizenzkod.Add(New Object() {"IMP_XML", CollLizenzKod("1742")})
        arrLizenzkod.Add(New Object() {"FREIOBJEKTE", CollLizenzKod("1743")})
        arrLizenzkod.Add(New Object() {"RECHFA_ARTIKEL", CollLizenzKod("1744")})
        arrLizenzkod.Add(New Object() {"HOLZVERTRAGE_ABR", CollLizenzKod("1745")})
        arrLizenzkod.Add(New Object() {"RECHFA_ABR", CollLizenzKod("1746")})
        arrLizenzkod.Add(New Object() {"HOLZVERTRAGE", CollLizenzKod("1747")})
        arrLizenzkod.Add(New Object() {"RECHFA", CollLizenzKod("1750")})
        arrLizenzkod.Add(New Object() {"FOERDERUNG", CollLizenzKod("2976")})
        arrLizenzkod.Add(New Object() {"HAB", CollLizenzKod("1748")})
        arrLizenzkod.Add(New Object() {"LAGER", CollLizenzKod("3969")})
        ' When the product name equals this value, the modules below are left out of the list and
        ' so are neither shown nor checked.
        If Application.ProductName <> "WinforstPro NG PHA" Then
            arrLizenzkod.Add(New Object() {"STEH", CollLizenzKod("1741")})
            arrLizenzkod.Add(New Object() {"AUFTRAGS", CollLizenzKod("1553")})
            arrLizenzkod.Add(New Object() {"LOGISTIK", CollLizenzKod("2177")})
            arrLizenzkod.Add(New Object() {"LOHN", CollLizenzKod("1650")})
            arrLizenzkod.Add(New Object() {"BELEG", CollLizenzKod("1679")})
            arrLizenzkod.Add(New Object() {"QGIS", CollLizenzKod("1749")})
            ' This entry carries a fixed caption instead of a loaded one.
            arrLizenzkod.Add(New String() {"BEV_SERVICE", "BEV Schnittstelle$"})
            arrLizenzkod.Add(New Object() {"KLR", CollLizenzKod("2481")})
            arrLizenzkod.Add(New Object() {"PLAN_BETRIEB", CollLizenzKod("3007")})
            arrLizenzkod.Add(New Object() {"PLAN_MASSNAHME", CollLizenzKod("3008")})
            arrLizenzkod.Add(New Object() {"MAILVERSAND", CollLizenzKod("3373")})
        End If

        Return arrLizenzkod
    End Function

End Class
