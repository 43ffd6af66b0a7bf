' Reads, writes and takes apart SQL Server connection strings kept in an XML config file whose
' path, entry index and user ID are held in shared fields. The file's
' configuration/connectionStrings section holds "add" entries named ConnectionMSSQL with provider
' System.Data.SqlClient. The load methods create an empty entry when none matches, and the save
' methods write the selected entry, optionally with its password encrypted. IniFilePath must be
' set before any method that touches the file, and ConnectionIndex picks among matching entries.
' The remaining helpers split strings on ";" and "=" to read or replace the database, server,
' password and Application Name parts.
Imports System.Windows.Forms.Application

''' <summary>
''' All members are Shared, so one path, index and user ID apply to the whole process.
''' </summary>
Public Class C_ConnStr
    ''' <summary>
    ''' Position among the matching "add" entries that the load and save methods read or write.
    ''' </summary>
    Shared _ConnectionIndex As Int32
    ''' <summary>
    ''' Write-only; ConnStr(Boolean), ConnStr_Load and ConnStr_Save load and save the file at this
    ''' path through XDocument.
    ''' </summary>
    Shared WriteOnly Property IniFilePath() As String
        Set(ByVal Value As String)
            _IniFilePath = Value
        End Set
    End Property
    Public Shared Property ConnectionIndex() As Int32
        Get
            Return _ConnectionIndex
        End Get
        Set(ByVal value As Int32)
            _ConnectionIndex = value
        End Set
    End Property

    Shared _IniFilePath As String
    ''' <summary>
    ''' Appended directly after the product or app name in Application Name values; it stays 0 until
    ''' ID_User is set.
    ''' </summary>
    Shared _userID As Int32
    Public Shared WriteOnly Property ID_User() As Int32
        Set(ByVal Value As Int32)
            _userID = Value
        End Set
    End Property
    ''' <summary>
    ''' Prefers C_Data's connection string and falls back to an unencrypted read of the config file
    ''' only when that string is empty.
    ''' </summary>
    Public Shared Function ConnStr() As String
        ' ProductName comes from the imported Application; for this one product name the method
        ' shows a message and returns "" instead of a string.
        If ProductName = "WinforstPro NG" Then
            MsgBox("Wrong ConnStr1!")
            Return ""
        End If

        Dim x As String = WfpDAL.C_Data.GetSqlConnectionString
        If x = "" Then x = ConnStr(False)
        Return x
    End Function
    ''' <summary>
    ''' Builds an Application Name from pAppName and the user ID and puts it into C_Data's
    ''' connection string.
    ''' </summary>
    Public Shared Function ConnStrObneZo(pAppName As String) As String
        If pAppName = "APP" Then
            ' Example: ProductName "My App" and user 7 give "MyApp7". Any other pAppName "X" gives
            ' "ObneZoX7".
            pAppName = Replace(ProductName, " ", "") & _userID
        Else
            pAppName = "ObneZo" & pAppName & _userID
        End If
        Dim ConStr As String = WfpDAL.C_Data.GetSqlConnectionString
        ' InStr returns 0 when the key is absent, so the name is simply appended after a ";".
        If InStr(ConStr, "Application Name") = 0 Then
            ConStr = ConStr + ";" + "Application Name=" + pAppName
            Return ConStr
        Else
            ' The string is rebuilt segment by segment. Segments without "=" are dropped,
            ' including an empty one after a trailing ";". Example: "Data Source=S;Application
            ' Name=Old;" with pAppName "X" and user 7 gives "Data Source=S;Application
            ' Name=ObneZoX7".
            Dim arr() As String = ConStr.Split(";")
            ConStr = ""
            For i = 0 To arr.Count - 1
                If InStr(arr(i), "=") Then
                    If Left(arr(i), InStr(arr(i), "=") - 1).Trim.ToUpper = "Integrated Security".ToUpper Then
                        ConStr = ConStr & IIf(ConStr = "", "", ";") & arr(i)
                    Else
                        ' The match ignores case and is made on the untrimmed segment.
                        If arr(i).ToUpper.StartsWith("Application Name".ToUpper) Then
                            ConStr = ConStr & IIf(ConStr = "", "", ";") & "Application Name=" & pAppName
                        Else
                            ConStr = ConStr & IIf(ConStr = "", "", ";") & arr(i)
                        End If

                    End If
                End If
            Next
            Return ConStr
        End If
    End Function


    ''' <summary>
    ''' Returns the selected ConnectionMSSQL entry from the config file, or "" after creating an
    ''' empty entry when none exists.
    ''' </summary>
    Public Shared Function ConnStr(pIsCrypt As Boolean) As String
        Dim result As String = ""
        If ProductName = "WinforstPro NG" Then
            MsgBox("Wrong ConnStr2!")
            Return result
        End If
        Dim xmlDoc = XDocument.Load(_IniFilePath)
        ' The first connectionStrings section is the parent when a new entry has to be added.
        Dim sectionLocalSettings As IEnumerable(Of XElement) = (From configuration In xmlDoc.Elements("configuration").Elements("connectionStrings"))

        Dim lstSelect = (From configuration In xmlDoc.Elements("configuration").Elements("connectionStrings").Elements("add")
                     Where configuration.@name = "ConnectionMSSQL" And
                           configuration.@providerName = "System.Data.SqlClient")

        ' The attribute axis on a sequence yields the name of the first match, or Nothing when the
        ' query finds no entry.
        Dim myEntryAssemblyAttribute = lstSelect.@name

        ' With no entry, an empty one is appended and the file saved, so later reads and saves
        ' find it; the result stays "".
        If myEntryAssemblyAttribute Is Nothing Then
            result = ""
            Dim dataElement As XElement = sectionLocalSettings(0)
            Dim sectionDefaultSetting As XElement = New XElement("add")

            sectionDefaultSetting.Add(New XAttribute("name", "ConnectionMSSQL"))
            sectionDefaultSetting.Add(New XAttribute("providerName", "System.Data.SqlClient"))
            sectionDefaultSetting.Add(New XAttribute("connectionString", ""))

            dataElement.Add(sectionDefaultSetting)
            xmlDoc.Save(_IniFilePath)
        Else
            ' The stored password is extracted, decrypted with the fixed key and vector, and put
            ' back into the returned string; the file itself is not changed.
            If pIsCrypt Then
                Dim PasswordOriginal As String = ""
                ' ElementAt throws when _ConnectionIndex is not below the number of matching
                ' entries.
                PasswordOriginal = GetPassword(lstSelect.ElementAt(_ConnectionIndex).@connectionString.ToString)

                Dim PasswordPlain As String = New PelviRio.c_cryption("YOUR_CRYPT_KEY", "YOUR_CRYPT_VECTOR").decrypt(PasswordOriginal)

                result = SetPassword(lstSelect.ElementAt(_ConnectionIndex).@connectionString.ToString, PasswordPlain)
            Else
                result = lstSelect.ElementAt(_ConnectionIndex).@connectionString.ToString
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Same steps as ConnStr(Boolean) but without the product-name check, so it works for every
    ''' product.
    ''' </summary>
    Public Shared Function ConnStr_Load(pIsCrypt As Boolean) As String
        Dim result As String = ""
        Dim xmlDoc = XDocument.Load(_IniFilePath)
        Dim sectionLocalSettings As IEnumerable(Of XElement) = (From configuration In xmlDoc.Elements("configuration").Elements("connectionStrings"))

        Dim lstSelect = (From configuration In xmlDoc.Elements("configuration").Elements("connectionStrings").Elements("add")
                     Where configuration.@name = "ConnectionMSSQL" And
                           configuration.@providerName = "System.Data.SqlClient")

        Dim myEntryAssemblyAttribute = lstSelect.@name

        If myEntryAssemblyAttribute Is Nothing Then
            result = ""
            Dim dataElement As XElement = sectionLocalSettings(0)
            Dim sectionDefaultSetting As XElement = New XElement("add")

            sectionDefaultSetting.Add(New XAttribute("name", "ConnectionMSSQL"))
            sectionDefaultSetting.Add(New XAttribute("providerName", "System.Data.SqlClient"))
            sectionDefaultSetting.Add(New XAttribute("connectionString", ""))

            dataElement.Add(sectionDefaultSetting)
            xmlDoc.Save(_IniFilePath)
        Else
            If pIsCrypt Then
                Dim PasswordOriginal As String = ""
                PasswordOriginal = GetPassword(lstSelect.ElementAt(_ConnectionIndex).@connectionString.ToString)

                Dim PasswordPlain As String = New PelviRio.c_cryption("YOUR_CRYPT_KEY", "YOUR_CRYPT_VECTOR").decrypt(PasswordOriginal)

                result = SetPassword(lstSelect.ElementAt(_ConnectionIndex).@connectionString.ToString, PasswordPlain)
            Else
                result = lstSelect.ElementAt(_ConnectionIndex).@connectionString.ToString
            End If
        End If

        Return result
    End Function
    ''' <summary>
    ''' Stores the string with its password unencrypted.
    ''' </summary>
    Public Shared Sub ConnStr_Save(pConnStr As String)
        ConnStr_Save(pConnStr, False)
    End Sub
    ''' <summary>
    ''' Writes pConnStr into the selected entry, first creating the entry when none matches.
    ''' </summary>
    Public Shared Sub ConnStr_Save(pConnStr As String, pCrypt As Boolean)
        Dim xml = XDocument.Load(_IniFilePath)
        Dim lstSelect = (From config In xml.Elements("configuration").Elements("connectionStrings").Elements("add")
                         Where config.@name = "ConnectionMSSQL" And
                         config.@providerName = "System.Data.SqlClient")

        ' lstSelect is a deferred query, so its later use re-runs it and finds an entry added in
        ' the block below.
        Dim myEntryAssemblyAttribute = lstSelect.@name

        If myEntryAssemblyAttribute Is Nothing Then
            Dim dataElement As XElement = (From configuration In xml.Elements("configuration").Elements("connectionStrings")).ElementAtOrDefault(0)
            Dim sectionDefaultSetting As XElement = New XElement("add")

            sectionDefaultSetting.Add(New XAttribute("name", "ConnectionMSSQL"))
            sectionDefaultSetting.Add(New XAttribute("providerName", "System.Data.SqlClient"))
            sectionDefaultSetting.Add(New XAttribute("connectionString", ""))

            dataElement.Add(sectionDefaultSetting)
            xml.Save(_IniFilePath)
            ' The new entry is the only one, so it is the one selected.
            _ConnectionIndex = 0
        End If

        ' Only the password part is encrypted and written back, which ConnStr(True) and
        ' ConnStr_Load(True) reverse on reading.
        If pCrypt Then
            Dim a = Split(pConnStr, ";")
            Dim tempPw As String = ""
            Dim tempPwCrypt As String
            tempPw = GetPassword(pConnStr)

            tempPwCrypt = New PelviRio.c_cryption("YOUR_CRYPT_KEY", "YOUR_CRYPT_VECTOR").encrypt(tempPw)
            pConnStr = SetPassword(pConnStr, tempPwCrypt)
        End If
        ' For the checked product name the string is stored as given; otherwise
        ' ChangeAppNameInConnection with False removes any Application Name segment before
        ' storing.
        If ProductName = "WinforstPro NG" Then
            lstSelect.ElementAtOrDefault(_ConnectionIndex).SetAttributeValue("connectionString", pConnStr)
        Else
            lstSelect.ElementAtOrDefault(_ConnectionIndex).SetAttributeValue("connectionString", ChangeAppNameInConnection(pConnStr, False))
        End If
        xml.Save(_IniFilePath)
    End Sub
    ''' <summary>
    ''' Scans the command line, split on "|", for parts containing "SQLOLEDB.1". It keeps only
    ''' Persist Security Info, Data Source, Initial Catalog, User ID and Password, and rewrites
    ''' Integrated Security as True. Example: "Provider=SQLOLEDB.1;Integrated Security=SSPI;Data
    ''' Source=S|x" saves "Integrated Security=True;Data Source=S". Several matching parts are
    ''' joined into one string. The result tells whether anything was saved.
    ''' </summary>
    Public Shared Function SaveVB6ConnectionString() As Boolean
        Dim ConnectString_temp = ""
        Dim AL As String = Command.ToString
        Dim allConnStrings() As String = AL.Split("|")
        For i = 0 To UBound(allConnStrings)
            If InStr(allConnStrings(i).ToString, "SQLOLEDB.1") Then
                Dim singleConnStr() As String = allConnStrings(i).Split(";")
                For ii = 0 To UBound(singleConnStr)
                    If InStr(singleConnStr(ii), "=") Then
                        ' The key is the text before the first "=", trimmed and upper-cased, so
                        ' the comparisons ignore case and spacing.
                        Dim temp = Left(singleConnStr(ii), InStr(singleConnStr(ii), "=") - 1).Trim.ToUpper
                        If temp = "Persist Security Info".ToUpper OrElse
                        temp = "Data Source".ToUpper OrElse
                        temp = "Initial Catalog".ToUpper OrElse
                        temp = "User ID".ToUpper OrElse
                        temp = "Password".ToUpper Then
                            ConnectString_temp = ConnectString_temp & IIf(ConnectString_temp = "", "", ";") & singleConnStr(ii)
                        ElseIf temp = "Integrated Security".ToUpper Then
                            ConnectString_temp = ConnectString_temp & IIf(ConnectString_temp = "", "", ";") & "Integrated Security=True"
                        End If
                    End If
                Next
            End If
        Next

        If ConnectString_temp <> "" Then
            ConnStr_Save(ConnectString_temp)
        End If

        Return ConnectString_temp <> ""
    End Function
    ''' <summary>
    ''' Returns the last segment containing "Initial Catalog" in any case, with that key and every
    ''' "=" removed; "Initial Catalog=Forst" gives "Forst". Spaces are not trimmed.
    ''' </summary>
    Public Shared Function ConnStr_DB() As String
        Dim strReturnValue As String = ""
        Dim arr() As String
        ' ConnStr would refuse this product name, so C_Data's string is read directly.
        If ProductName = "WinforstPro NG" Then
            arr = Split(C_Data.GetSqlConnectionString, ";")
        Else
            arr = Split(ConnStr, ";")
        End If
        For i As Integer = 0 To UBound(arr)
            If InStr(arr(i).ToUpper, "Initial Catalog".ToUpper) Then
                strReturnValue = arr(i)
                strReturnValue = Replace(strReturnValue, "Initial Catalog", "", , , CompareMethod.Text)
                strReturnValue = Replace(strReturnValue, "=", "")
            End If
        Next
        Return strReturnValue
    End Function
    ''' <summary>
    ''' Always reads C_Data's string. The segment test ignores case, but the removal of "Data
    ''' Source" is case-sensitive.
    ''' </summary>
    Public Shared Function ConnStr_Server() As String
        Dim strReturnValue As String = ""
        Dim arr() = Split(C_Data.GetSqlConnectionString, ";")
        For i As Integer = 0 To UBound(arr)
            If InStr(arr(i).ToUpper, "Data Source".ToUpper) Then
                strReturnValue = arr(i)
                strReturnValue = Replace(strReturnValue, "Data Source", "")
                strReturnValue = Replace(strReturnValue, "=", "")
            End If
        Next
        Return strReturnValue
    End Function
    ''' <summary>
    ''' Picks the source string the same way as ConnStr_DB, avoiding ConnStr for the checked product
    ''' name.
    ''' </summary>
    Public Shared Function GetDBName() As String
        If ProductName = "WinforstPro NG" Then
            Return GetDBName(WfpDAL.C_Data.GetSqlConnectionString)
        Else
            Return GetDBName(ConnStr)
        End If
    End Function
    ''' <summary>
    ''' Get Database Name from ConnectionString
    ''' </summary>
    ''' <returns>Database Name</returns>
    Public Shared Function GetDBName(strConnectionString As String) As String
        ' Takes the first segment that contains "Initial Catalog" or "Database" (case-sensitive)
        ' and has an "=", and returns the untrimmed text between its first and second "=".
        ' Example: "Server=S;Database=D" gives "D". The result is "" when nothing matches.
        Dim strDB As String = ""
        Dim arrConnStr() As String = Split(strConnectionString, ";")
        For i As Integer = 0 To arrConnStr.Count - 1
            If arrConnStr(i).Contains("Initial Catalog") Or arrConnStr(i).Contains("Database") Then
                If arrConnStr(i).Split("=").Count > 1 Then
                    strDB = arrConnStr(i).Split("=")(1)
                    Exit For
                End If
            End If
        Next
        Return strDB
    End Function

    ''' <summary>
    ''' Chooses the source string the same way as GetDBName().
    ''' </summary>
    Public Shared Function GetServerName() As String
        If ProductName = "WinforstPro NG" Then
            Return GetServerName(WfpDAL.C_Data.GetSqlConnectionString)
        Else
            Return GetServerName(ConnStr)
        End If
    End Function

    Public Shared Function GetServerName(pConnectionString As String) As String
        ' Works like GetDBName(String) with the keys "Data Source" and "Server"; "Data
        ' Source=S1;Server=S2" gives "S1".
        Dim strServer As String = ""
        Dim arrConnStr() As String = Split(pConnectionString, ";")
        For i As Integer = 0 To arrConnStr.Count - 1
            If arrConnStr(i).Contains("Data Source") Or arrConnStr(i).Contains("Server") Then
                If arrConnStr(i).Split("=").Count > 1 Then
                    strServer = arrConnStr(i).Split("=")(1)
                    Exit For
                End If
            End If
        Next
        Return strServer
    End Function

    ''' <summary>
    ''' The last segment containing "Password" wins. Splitting into at most two parts keeps any "="
    ''' inside the password, so "User ID=u;Password=a=b" gives "a=b".
    ''' </summary>
    Public Shared Function GetPassword(pConnectionString As String) As String
        Dim arrConnStr() As String = Split(pConnectionString, ";")
        Dim strPassword As String = ""
        For i As Integer = 0 To UBound(arrConnStr)
            If arrConnStr(i).Contains("Password") Then
                strPassword = Split(arrConnStr(i), "=", 2)(1)
            End If
        Next
        Return strPassword
    End Function
    ''' <summary>
    ''' Replaces every segment containing "Password" with "Password=" and pPassword, then rejoins
    ''' with ";" and keeps empty segments and order. Example: ("A=1;Password=x", "y") gives
    ''' "A=1;Password=y".
    ''' </summary>
    Public Shared Function SetPassword(pConnectionString As String, pPassword As String) As String
        Dim arrConnStr() As String = Split(pConnectionString, ";")
        pConnectionString = ""
        For i As Integer = 0 To UBound(arrConnStr)
            If arrConnStr(i).Contains("Password") Then
                arrConnStr(i) = "Password=" & pPassword
            End If
            pConnectionString = pConnectionString & arrConnStr(i)
            pConnectionString = pConnectionString & IIf(i = UBound(arrConnStr), "", ";")
        Next
        Return pConnectionString
    End Function
    ''' <summary>
    ''' With pAddAppName True it sets Application Name to the product name without spaces plus the
    ''' user ID; with False it removes that segment. GetPassword and SetPassword leave this segment
    ''' alone.
    ''' </summary>
    Public Shared Function ChangeAppNameInConnection(pConnectionString As String, pAddAppName As Boolean) As String
        If ProductName = "WinforstPro NG" Then
            MsgBox("Wrong ChangeAppNameInConnection!")
            Return ""
        End If
        Dim strOrig As String = pConnectionString
        Dim strNew As String = ""
        ' Without an Application Name the string is either extended or returned unchanged.
        If InStr(pConnectionString, "Application Name") = 0 Then
            If pAddAppName Then
                Return pConnectionString + ";" + "Application Name=" + Replace(ProductName, " ", "") & _userID
            Else
                Return pConnectionString
            End If
        Else
            ' Segments without "=" are dropped, and Integrated Security is kept as given.
            Dim arr() As String = strOrig.Split(";")

            For i = 0 To arr.Count - 1
                If InStr(arr(i), "=") Then
                    If Left(arr(i), InStr(arr(i), "=") - 1).Trim.ToUpper = "Integrated Security".ToUpper Then
                        strNew = strNew & IIf(strNew = "", "", ";") & arr(i)
                    Else
                        If arr(i).ToUpper.StartsWith("Application Name".ToUpper) Then
                            ' With False the segment is left out, so "Data Source=S;Application
                            ' Name=A" gives "Data Source=S".
                            If pAddAppName Then
                                strNew = strNew & IIf(strNew = "", "", ";") & "Application Name=" & Replace(ProductName, " ", "") & _userID
                            End If
                        Else
                            strNew = strNew & IIf(strNew = "", "", ";") & arr(i)
                        End If
                    End If
                End If
            Next
            Return strNew
        End If
    End Function
End Class
