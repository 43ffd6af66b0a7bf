' Reads, writes and reshapes the SQL Server connection string kept as the "ConnectionMSSQL" entry
' of an XML configuration file, and derives variants of it for other parts of the program. The
' file path, the index of the selected entry and a user number are shared state. IniFilePath and,
' where needed, ID_User must be set before the load and save methods run, because each reloads the
' file and picks the matching entry at ConnectionIndex. Loading can decrypt the stored password
' and appends MultipleActiveResultSets and Encrypt defaults. Saving can encrypt the password and
' removes the Application Name. CheckConnection combines loading, a check through C_Data and a
' settings dialog. When the running product has one particular name, several methods show a
' message and return empty, or read C_Data's string instead of the file.
Imports CalbeTra.c_cryption

Public Class C_ConnStr


    ''' <summary>
    ''' The selected SQL Server connection string 
    ''' </summary>
    Private Shared _selConnectionIndex As Integer = 0
    ''' <summary>
    ''' Path of the XML file that every load and save method reopens. It must be set through
    ''' IniFilePath before any of them is called.
    ''' </summary>
    Private Shared _pathIniFilePath As String = ""

    ''' <summary>
    ''' User number appended to the Application Name values built in ConnStrObneZo and
    ''' ChangeAppNameInConnection.
    ''' </summary>
    Private Shared _userID As Integer = 0

    ''' <summary>
    ''' The selected SQL Server connection string index
    ''' </summary>
    Public Shared Property ConnectionIndex() As Integer
        Get
            Return _selConnectionIndex
        End Get
        Set(ByVal value As Integer)
            _selConnectionIndex = value
        End Set
    End Property




    ''' <summary>
    ''' There is no getter, so the path can only be read inside this class.
    ''' </summary>
    Public Shared WriteOnly Property IniFilePath As String
        Set(value As String)
            _pathIniFilePath = value
        End Set
    End Property

    Public Shared WriteOnly Property ID_User() As Integer
        Set(ByVal value As Integer)
            _userID = value
        End Set
    End Property

    ''' <summary>
    ''' C_Data's current connection string takes precedence. The configuration file is read, without
    ''' decrypting, only when that string is empty. For the one refused product name it returns ""
    ''' after a modal message.
    ''' </summary>
    Public Shared Function ConnStr() As String

        Dim strConnStr As String
        If Application.ProductName = "WinforstPro NG" Then

            MsgBox("Wrong ConnStr1!", vbApplicationModal)
            Return ""
        Else
            strConnStr = C_Data.GetSqlConnectionString
            If strConnStr = "" Then
                strConnStr = C_ConnStr.ConnStr(False)
            End If

        End If
        Return strConnStr

    End Function

    ''' <summary>
    ''' Starts from C_Data's string, not from the file, and forces an Application Name tagged with
    ''' the user number.
    ''' </summary>
    Public Shared Function ConnStrObneZo(_AppName As String) As String
        If _AppName = "APP" Then
            ' For product "My App" and user 7 the name is "MyApp7". For "Report" it is
            ' "ObneZoReport7".
            _AppName = Replace(Application.ProductName, " ", "") & _userID
        Else
            _AppName = "ObneZo" & _AppName & _userID
        End If
        Dim strConnStr As String = C_Data.GetSqlConnectionString


        If InStr(strConnStr, "Application Name") = 0 Then
            strConnStr &= ";Application Name=" & _AppName
            'NO Appname in Connection-String

        Else
            ' The string is rebuilt segment by segment. For example, "Data Source=S;Application
            ' Name=Old;" with "ObneZoReport7" becomes "Data Source=S;Application
            ' Name=ObneZoReport7", and the defaults below are then appended.
            Dim strNew As String = ""
            Dim arrConnStr As String()
            arrConnStr = strConnStr.Split(";")
            strNew = ""
            For i As Integer = 0 To arrConnStr.Length - 1
                If InStr(arrConnStr(i), "=") Then
                    ' Integrated Security is kept as given. Segments without "=", such as the
                    ' empty one after a trailing ";", are dropped.
                    If Microsoft.VisualBasic.Left(arrConnStr(i), InStr(arrConnStr(i), "=") - 1).Trim.ToUpper = "Integrated Security".ToUpper Then
                        strNew &= IIf(strNew = "", "", ";") & arrConnStr(i)
                    ElseIf arrConnStr(i).ToUpper.StartsWith("Application Name".ToUpper, StringComparison.CurrentCultureIgnoreCase) Then
                        strNew &= IIf(strNew = "", "", ";") & "Application Name=" & _AppName
                    Else
                        strNew &= IIf(strNew = "", "", ";") & arrConnStr(i)
                    End If
                End If
            Next
            strConnStr = strNew
        End If

        'Add connection-string if necessary
        If InStr(strConnStr, "MultipleActiveResultSets") = 0 Then
            strConnStr &= ";MultipleActiveResultSets=true"
        End If
        If InStr(strConnStr, "Encrypt") = 0 Then
            strConnStr &= ";Encrypt=false"
        End If

        Return strConnStr
    End Function
    ''' <summary>
    ''' If no matching entry exists, an empty one is created and saved and "" is returned. Otherwise
    ''' the entry at ConnectionIndex is returned, with its password decrypted when bolCrypt is set.
    ''' </summary>
    Public Shared Function ConnStr(bolCrypt As Boolean) As String

        Dim xDoc As XDocument

        Dim strConnStr As String = ""

        If Application.ProductName = "WinforstPro NG" Then

            MsgBox("Wrong ConnStr2!", vbApplicationModal)
            Return ""
        Else

            'Aktueller ConnectionString
            xDoc = XDocument.Load(_pathIniFilePath)

            ' The connectionStrings elements are only needed when a new entry has to be inserted.
            Dim xConstr = From configuration In xDoc.Elements("configuration").Elements("connectionStrings")
                          Select configuration
            ' All add elements carrying both attributes are selected. ConnectionIndex picks one of
            ' these, so it must be smaller than their count.
            Dim strDBName = From add In xDoc.Elements("configuration").Elements("connectionStrings").Elements("add")
                            Where add.@name = "ConnectionMSSQL" And add.@providerName = "System.Data.SqlClient"


            ' On a sequence, the attribute axis yields the first element's value, or Nothing when
            ' the sequence is empty. Nothing therefore means no matching entry exists.
            If strDBName.@name Is Nothing Then
                strConnStr = ""

                Dim newElement As New XElement("add")

                Dim configNode As XElement
                ' Requires the file to contain at least one connectionStrings element under
                ' configuration.
                configNode = xConstr(0)


                newElement.Add(New XAttribute("name", "ConnectionMSSQL"))
                newElement.Add(New XAttribute("providerName", "System.Data.SqlClient"))
                newElement.Add(New XAttribute("connectionString", ""))

                configNode.Add(newElement)

                xDoc.Save(_pathIniFilePath)

            Else
                If bolCrypt Then
                    Dim strPsw As String = ""
                    ' ElementAt throws if ConnectionIndex is at or beyond the number of matching
                    ' entries.
                    strPsw = GetPassword(strDBName.ElementAt(_selConnectionIndex).@connectionString.ToString)
                    ' The key and IV here must be the same as those passed to encrypt in
                    ' ConnStr_Save, or the stored password cannot be recovered.
                    Dim pswClear As String = decrypt("<CRYPT_KEY>", "<CRYPT_IV>", strPsw)
                    strConnStr = SetPassword(strDBName.ElementAt(_selConnectionIndex).@connectionString.ToString, pswClear)
                Else
                    strConnStr = strDBName.ElementAt(_selConnectionIndex).@connectionString.ToString
                End If
            End If

            ' ExtendConnectionString returns an empty string unchanged, so a newly created entry
            ' still yields "".
            strConnStr = C_ConnStr.ExtendConnectionString(strConnStr, bolCrypt)

        End If
        Return strConnStr

    End Function

    Private Shared Function ExtendConnectionString(connString As String, bolCrypt As Boolean)

        ' An empty string gets no defaults, so callers can still test for "".
        If connString = "" Then Return connString
        Dim bolSave As Boolean = False

        If InStr(connString, "MultipleActiveResultSets") = 0 Then
            connString &= ";MultipleActiveResultSets=true"
            bolSave = True
        End If
        If InStr(connString, "Encrypt") = 0 Then
            connString &= ";Encrypt=false"
            bolSave = True
        End If
        Return connString
    End Function


    ''' <summary>
    ''' Does the same work as ConnStr(bolCrypt) but has no product-name check. CheckConnection reads
    ''' the file through this method.
    ''' </summary>
    Public Shared Function ConnStr_Load(bolCrypt As Boolean) As String

        Dim xDoc As XDocument

        Dim strConnStr As String

        'Aktueller ConnectionString
        xDoc = XDocument.Load(_pathIniFilePath)

        Dim xConstr = From configuration In xDoc.Elements("configuration").Elements("connectionStrings")
                      Select configuration
        Dim strDBName = From add In xDoc.Elements("configuration").Elements("connectionStrings").Elements("add")
                        Where add.@name = "ConnectionMSSQL" And add.@providerName = "System.Data.SqlClient"


        If strDBName.@name Is Nothing Then
            strConnStr = ""

            Dim newElement As New XElement("add")

            Dim configNode As XElement
            configNode = xConstr(0)


            newElement.Add(New XAttribute("name", "ConnectionMSSQL"))
            newElement.Add(New XAttribute("providerName", "System.Data.SqlClient"))
            newElement.Add(New XAttribute("connectionString", ""))

            configNode.Add(newElement)

            xDoc.Save(_pathIniFilePath)

        Else
            If bolCrypt Then
                Dim strPsw As String = ""
                strPsw = GetPassword(strDBName.ElementAt(_selConnectionIndex).@connectionString.ToString)
                Dim pswClear As String = decrypt("<CRYPT_KEY>", "<CRYPT_IV>", strPsw)
                strConnStr = SetPassword(strDBName.ElementAt(_selConnectionIndex).@connectionString.ToString, pswClear)
            Else
                strConnStr = strDBName.ElementAt(_selConnectionIndex).@connectionString.ToString
            End If

            strConnStr = C_ConnStr.ExtendConnectionString(strConnStr, bolCrypt)
        End If

        Return strConnStr

    End Function

    ''' <summary>
    ''' Saves without encrypting the password.
    ''' </summary>
    Public Shared Sub ConnStr_Save(ConnStr As String)
        C_ConnStr.ConnStr_Save(ConnStr, False)
    End Sub

    ''' <summary>
    ''' Makes sure the entry exists, optionally encrypts the password, and writes the string into
    ''' the entry at ConnectionIndex.
    ''' </summary>
    Public Shared Sub ConnStr_Save(ConnStr As String, bolCrypt As Boolean)
        Dim xDoc As XDocument

        xDoc = XDocument.Load(_pathIniFilePath)

        Dim strDBName = From add In xDoc.Elements("configuration").Elements("connectionStrings").Elements("add")
                        Where add.@name = "ConnectionMSSQL" And add.@providerName = "System.Data.SqlClient"


        ' When the entry is created here, the file is saved once now and once again at the end.
        If strDBName.@name Is Nothing Then

            Dim xConstr = From configuration In xDoc.Elements("configuration").Elements("connectionStrings")
                          Select configuration
            Dim newElement As New XElement("add")
            Dim configNode As XElement

            ' The entry goes into the first connectionStrings element, as in the load methods, and
            ' as the only entry it is the one selected.
            configNode = xConstr(0)
            _selConnectionIndex = 0
            newElement.Add(New XAttribute("name", "ConnectionMSSQL"))
            newElement.Add(New XAttribute("providerName", "System.Data.SqlClient"))
            newElement.Add(New XAttribute("connectionString", ""))
            configNode.Add(newElement)

            xDoc.Save(_pathIniFilePath)

        End If

        ' Only the password segment is encrypted. GetPassword and SetPassword leave the other
        ' segments in place.
        If bolCrypt Then
            Dim psw As String() = Strings.Split(ConnStr, ";")
            Dim strPsw As String = ""

            strPsw = GetPassword(ConnStr)

            Dim encryptPsw As String = encrypt("<CRYPT_KEY>", "<CRYPT_IV>", strPsw)
            ConnStr = SetPassword(ConnStr, encryptPsw)
        End If

        ' strDBName is a deferred query, so indexing it here re-runs it and finds an entry that
        ' was just added above.
        If Application.ProductName = "WinforstPro NG" Then
            'Nue WinforstPro-Connection
            strDBName(_selConnectionIndex).SetAttributeValue("connectionString", ConnStr)
        Else
            ' Passing False removes any Application Name segment, along with segments that have no
            ' "=", before the string is stored.
            strDBName(_selConnectionIndex).SetAttributeValue("connectionString", ChangeAppNameInConnection(ConnStr, False))
        End If

        xDoc.Save(_pathIniFilePath)

    End Sub


    'Speichert die Connection-Daten aus der VB6 Anmeldung als Standard ab
    Public Shared Function SaveVB6ConnectionString() As Boolean
        ' Copies the connection given on the command line into the configuration file. For
        ' example, "x|Provider=SQLOLEDB.1;Data Source=S;Initial Catalog=D;Integrated
        ' Security=SSPI" is saved as "Data Source=S;Initial Catalog=D;Integrated Security=True".
        ' The result is True only when something was saved.
        Dim ConStr As String = ""
        Dim input As String = Command().ToString
        Dim arrInput() As String = input.Split("|")

        ' If several "|" pieces contain the provider tag, their kept segments are joined into one
        ' string.
        For i As Integer = 0 To UBound(arrInput)
            If InStr(arrInput(i).ToString, "SQLOLEDB.1") Then
                Dim arrConn() As String = arrInput(i).Split(";")
                For j As Integer = 0 To UBound(arrConn)
                    If InStr(arrConn(j), "=") Then
                        ' Only five keywords are kept. The provider segment is among those
                        ' dropped.
                        Dim Feld As String = Microsoft.VisualBasic.Left(arrConn(j), InStr(arrConn(j), "=") - 1).Trim.ToUpper
                        If Feld = "Persist Security Info".ToUpper OrElse
                       Feld = "Data Source".ToUpper OrElse Feld = "Initial Catalog".ToUpper OrElse Feld = "User ID".ToUpper OrElse
                       Feld = "Password".ToUpper Then
                            ConStr &= IIf(ConStr = "", "", ";") & arrConn(j)
                        ElseIf Feld = "Integrated Security".ToUpper Then
                            ConStr &= IIf(ConStr = "", "", ";") & "Integrated Security=True"
                        End If
                    End If
                Next
            End If
        Next
        If ConStr <> "" Then
            C_ConnStr.ConnStr_Save(ConStr)
        End If
        Return ConStr <> ""
    End Function


    ''' <summary>
    ''' Returns the database name from C_Data's string or from ConnStr. When several segments match,
    ''' the last one wins. The keyword is removed ignoring case, then every "=" is removed, so
    ''' "Initial Catalog=Db1" gives "Db1".
    ''' </summary>
    Public Shared Function ConnStr_DB() As String
        Dim strReturnValue As String = ""
        Dim arr() As String
        If Application.ProductName = "WinforstPro NG" Then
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
    ''' Always reads C_Data's string, whatever the product name. Replace is called without a compare
    ''' method here, so the keyword is removed only when it has exactly this casing.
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

    Public Shared Function GetDBName() As String
        If Application.ProductName = "WinforstPro NG" Then
            Return GetDBName(C_Data.GetSqlConnectionString)
        Else
            Return GetDBName(ConnStr)
        End If
    End Function


    ''' <summary>
    ''' The first segment that contains "Initial Catalog" or "Database" in any casing, and also has
    ''' an "=", wins. The result is the text between its first and second "=". For example,
    ''' "Server=S;Database=D" gives "D".
    ''' </summary>
    Public Shared Function GetDBName(strConnectionString As String) As String
        Dim strDBName As String = ""
        Dim arrConStr() As String = Strings.Split(strConnectionString, ";")
        For i As Integer = 0 To arrConStr.Length - 1
            If arrConStr(i).ToUpper.Contains("Initial Catalog".ToUpper) Or arrConStr(i).ToUpper.Contains("Database".ToUpper) Then
                If arrConStr(i).Split("=").Length > 1 Then
                    strDBName = arrConStr(i).Split("=")(1)
                    Exit For
                End If
            End If
        Next
        Return strDBName
    End Function

    Public Shared Function GetServerName() As String
        If Application.ProductName = "WinforstPro NG" Then

            Return GetServerName(C_Data.GetSqlConnectionString)
        Else
            Return GetServerName(ConnStr)
        End If
    End Function

    ''' <summary>
    ''' Works like GetDBName but matches "Data Source" or "Server". For example,
    ''' "Server=S1;Database=D" gives "S1".
    ''' </summary>
    Public Shared Function GetServerName(strConnectionString As String) As String
        Dim strServerName As String = ""
        Dim arrConStr() As String = Strings.Split(strConnectionString, ";")
        For i As Integer = 0 To arrConStr.Length - 1
            If arrConStr(i).ToUpper.Contains("Data Source".ToUpper) Or arrConStr(i).ToUpper.Contains("Server".ToUpper) Then
                If arrConStr(i).Split("=").Length > 1 Then
                    strServerName = arrConStr(i).Split("=")(1)
                    Exit For
                End If
            End If
        Next
        Return strServerName
    End Function

    ''' <summary>
    ''' The last segment containing "password" in any casing wins. It is split only at its first
    ''' "=", so a value such as "a=b" in "Password=a=b" stays whole.
    ''' </summary>
    Public Shared Function GetPassword(ConnStr As String) As String
        Dim psw As String() = Strings.Split(ConnStr, ";")
        Dim strPsw As String = ""

        For i As Integer = 0 To UBound(psw)
            If psw(i).ToUpper.Contains("Password".ToUpper) Then
                strPsw = Strings.Split(psw(i), "=", 2)(1)
            End If
        Next
        Return strPsw
    End Function

    ''' <summary>
    ''' Every segment containing "password" becomes "Password=" plus the new value, and the segments
    ''' are rejoined with ";". For example, "Data Source=S;Password=x" with "y" gives "Data
    ''' Source=S;Password=y". Empty segments are kept, so a trailing ";" survives.
    ''' </summary>
    Public Shared Function SetPassword(ConnStr As String, psw As String) As String
        Dim strConnection() As String = Strings.Split(ConnStr, ";")
        ConnStr = ""

        For i As Integer = 0 To UBound(strConnection)
            ' This match ignores case, like GetPassword.
            If strConnection(i).ToUpper.Contains("Password".ToUpper) Then strConnection(i) = "Password=" & psw
            ConnStr &= strConnection(i)
            ConnStr &= IIf(i = UBound(strConnection), "", ";")
        Next
        Return ConnStr
    End Function

    'Changes the application-name in a given connection-string
    Public Shared Function ChangeAppNameInConnection(pConnStr As String, pAddAppName As Boolean) As String
        ' For the refused product name it returns "" after a message.
        If Application.ProductName = "WinforstPro NG" Then

            MsgBox("Wrong ChangeAppNameInConnection!", vbApplicationModal)
            Return ""
        End If
        Dim strCon As String = pConnStr
        Dim strNew As String = ""

        'Appname is not in the connection-string ==> no changes
        If InStr(pConnStr, "Application Name") = 0 Then

            ' When no Application Name is present, one is appended only on request. For product
            ' "My App" and user 7 the appended part is ";Application Name=MyApp7".
            If pAddAppName Then
                ChangeAppNameInConnection = pConnStr & ";Application Name=" & Replace(Application.ProductName, " ", "") & _userID
            Else
                ChangeAppNameInConnection = pConnStr
            End If

        Else
            Dim arrConStr() As String
            ' When an Application Name is present, the string is rebuilt. The name segment is
            ' replaced when pAddAppName is set and dropped when it is not. For example, "Data
            ' Source=S;Application Name=X" with False gives "Data Source=S".
            arrConStr = strCon.Split(";")

            'Search for appname in connnection-string
            For i As Integer = 0 To arrConStr.Length - 1
                If InStr(arrConStr(i), "=") Then
                    If Microsoft.VisualBasic.Left(arrConStr(i), InStr(arrConStr(i), "=") - 1).Trim.ToUpper = "Integrated Security".ToUpper Then
                        strNew &= IIf(strNew = "", "", ";") & arrConStr(i)
                    ElseIf arrConStr(i).ToUpper.StartsWith("Application Name".ToUpper, StringComparison.CurrentCultureIgnoreCase) Then
                        If pAddAppName Then
                            strNew &= IIf(strNew = "", "", ";") & "Application Name=" & Replace(Application.ProductName, " ", "") & _userID
                        End If
                    Else
                        strNew &= IIf(strNew = "", "", ";") & arrConStr(i)
                    End If
                End If
            Next

            ChangeAppNameInConnection = strNew
        End If
    End Function

    Public Shared Function CheckConnection() As Boolean
        Return C_ConnStr.CheckConnection(False)
    End Function
    ''' <summary>
    ''' Returns True at once when the file yields a string and C_Data.Instance accepts it. Otherwise
    ''' the string is parsed and the settings dialog opens prefilled, and its Run result is
    ''' returned.
    ''' </summary>
    Public Shared Function CheckConnection(pCryptConnection As Boolean) As Boolean
        Dim ConStr As String = ""

        'bolCheckConnectionString
        'Es wird nur die Connection-String geprüft,
        'der Login sollte als gültig angesehen werden und ist danach noch einzurichten
        Try
            ConStr = C_ConnStr.ConnStr_Load(pCryptConnection)

            If ConStr = "" Then
                MsgBox("Keine Datenbank in der SQL-Verbindung angegeben!", vbCritical, "Connection Properties")
                'Erkennung einer entfernten Datenbank
            ElseIf IsNothing(C_Data.Instance(ConStr)) = True Then
                MsgBox("Ungültige Connectionstring: " + vbNewLine + ConStr, vbCritical, "Connection Properties")
            Else
                Return True
            End If

        Catch E As Exception
            MsgBox(E.Message, vbCritical, "Connection Properties")
        End Try

        'Damit alle Forms die Connection-Änderungen erkunen
        Dim CurrentDataSource As String = ""
        Dim CurrentDataBase As String = ""
        Dim securityModeIntegrated As Boolean = True
        Dim Password As String = ""
        Dim UserID As String = ""
        ' A non-empty string is assumed to use a SQL login unless it says Integrated
        ' Security=true. An empty string leaves integrated security assumed.
        If ConStr <> "" Then
            securityModeIntegrated = False
            Dim arrConStr() As String
            ' These Contains checks are case-sensitive, unlike those in GetDBName and
            ' GetServerName.
            arrConStr = ConStr.Split(";")

            'Aktueller ConnectionString
            For i As Integer = 0 To arrConStr.Length - 1
                'Server
                If arrConStr(i).Contains("Data Source") AndAlso arrConStr(i).Split("=").Length > 1 Then
                    CurrentDataSource = arrConStr(i).Split("=")(1)
                    'Database
                ElseIf arrConStr(i).Contains("Initial Catalog") AndAlso arrConStr(i).Split("=").Length > 1 Then
                    CurrentDataBase = arrConStr(i).Split("=")(1)
                ElseIf arrConStr(i).Contains("Integrated Security") Then
                    securityModeIntegrated = (arrConStr(i).Split("=").Length > 1 AndAlso arrConStr(i).Split("=")(1).Equals("true", StringComparison.CurrentCultureIgnoreCase))
                    'Username for SQL-Server login
                ElseIf arrConStr(i).Contains("User ID") AndAlso arrConStr(i).Split("=").Length > 1 Then
                    UserID = arrConStr(i).Split("=")(1)
                    'Password for SQL-Server login
                ElseIf arrConStr(i).Contains("Password") AndAlso arrConStr(i).Split("=").Length > 1 Then
                    ' The text after the first "=" is kept whole, as in GetPassword, so a password
                    ' containing "=" is not cut.
                    Password = arrConStr(i).Substring(arrConStr(i).IndexOf("="c) + 1)
                End If

            Next
        End If

        ' These checks only show messages. The dialog opens in every case, and with integrated
        ' security its credential fields are passed empty.
        If CurrentDataSource = "" Or CurrentDataBase = "" Then
            MsgBox("Keine Datenbank in der SQL-Verbindung angegeben!", vbCritical, "Connection Properties")
        ElseIf securityModeIntegrated = True Then
            UserID = ""
            Password = ""
        ElseIf UserID = "" Or Password = "" Then
            MsgBox("Keine Anmeldedaten in der SQL-Verbindung angegeben!", vbCritical, "Connection Properties")
        End If
        ' The dialog is disposed right after Run returns. Its result becomes this function's
        ' return value.
        With New F_ConnectionString(pCryptConnection)
            CheckConnection = .Run(CurrentDataSource, CurrentDataBase, securityModeIntegrated, UserID, Password)
            .Dispose()
        End With

    End Function


    ''' <summary>
    ''' One keyword=value pair of a connection string. Only a value that holds the separator ";" is
    ''' quoted; any other is written as typed.
    ''' </summary>
    Friend Shared Function ConnPair(ByVal keyword As String, ByVal value As String) As String
        ' A value without ";" is written unchanged, even if it contains quotes or "=".
        If Not value.Contains(";") Then Return keyword & "=" & value
        Dim sb As New System.Text.StringBuilder()
        ' The framework helper adds the quoting, so the value parses back as a single pair.
        System.Data.Common.DbConnectionStringBuilder.AppendKeyValuePair(sb, keyword, value)
        Return sb.ToString()
    End Function

End Class
