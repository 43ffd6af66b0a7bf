' Provides one set of remote file and directory operations over either FTP/FTPS, through
' FluentFTP, or SFTP, through SSH.NET. The UseSFTP flag is read on every call to pick the branch.
' The host, port, credentials, passive and SSL settings are only stored, and are read when a
' lazily built client property opens a connection on first use or after the link drops. Each
' public operation catches its own exceptions and appends a message to a shared error buffer
' instead of throwing. Callers therefore check the Boolean result, IsValid or ErrorFTP. In SFTP
' mode the working directory is remembered separately so that a rebuilt session returns to it.
Imports System.Net
Imports System.Security.Authentication
Imports FluentFTP
Imports FluentFTP.Exceptions
Imports Renci.SshNet
Imports Renci.SshNet.Common
Imports Renci.SshNet.Sftp
Imports System.IO

''' <summary>
''' provides FTP functionality
''' </summary>
Public Class FtpClient
	''' <summary>
	''' Holds the accumulated error text. AddErrorMsg only appends to it, and only the full
	''' constructor resets it, so after the first failure IsValid stays False for the rest of the
	''' object's life.
	''' </summary>
	Dim _strError As String = ""
	Private _clientSftp As SftpClient
	''' <summary>
	''' Holds the SFTP working directory confirmed by the last successful ChangeDirectory. It is
	''' replayed whenever ClientSftp builds a new session.
	''' </summary>
	Private _strSftpWorkDir As String = ""
	''' <summary>
	''' Hands out the SFTP session, replacing a missing or dropped one. The old client is disposed
	''' and a new one comes from GetSFTPConnection, which already connects, so the second block
	''' below runs only if that session is still not open. The wait loop polls IsConnected without
	''' pausing for up to 10 seconds and then throws ConnectionException.
	''' </summary>
	Private ReadOnly Property ClientSftp As SftpClient
		Get
			If _clientSftp Is Nothing OrElse Not _clientSftp.IsConnected Then
				If _clientSftp IsNot Nothing Then _clientSftp.Dispose()
				_clientSftp = Nothing
				_clientSftp = GetSFTPConnection()
				' This has to follow the connect, because changing directory needs an open
				' session. Without it, a reconnect would silently fall back to the server's start
				' directory.
				If _strSftpWorkDir <> "" Then _clientSftp.ChangeDirectory(_strSftpWorkDir)
			End If
			If Not _clientSftp.IsConnected Then
				_clientSftp.Connect()
				Dim dateMax As Date = Date.Now.AddSeconds(10)
				Do Until _clientSftp.IsConnected = True
					If Date.Now > dateMax Then
						Throw New ConnectionException("Unable to connect SFTp for 10s")
					End If
				Loop
			End If
			Return _clientSftp
		End Get
	End Property

	Private _clientFtp As FluentFTP.FtpClient
	''' <summary>
	''' Hands out the FTP client with the same replace, connect and wait logic as ClientSftp.
	''' FluentFTP keeps no saved working directory here, so a rebuilt client starts wherever the
	''' server places it.
	''' </summary>
	Private ReadOnly Property ClientFtp As FluentFTP.FtpClient
		Get
			If _clientFtp Is Nothing OrElse Not _clientFtp.IsConnected Then
				If _clientFtp IsNot Nothing Then _clientFtp.Dispose()
				_clientFtp = Nothing
				_clientFtp = GetFTPConnection()
			End If
			If Not _clientFtp.IsConnected Then
				_clientFtp.Connect()
				Dim dateMax As Date = Date.Now.AddSeconds(10)
				'Wait until Connected
				Do Until _clientFtp.IsConnected = True
					If Date.Now > dateMax Then
						Throw New ConnectionException("Unable to connect SFTp for 10s")
					End If
				Loop
			End If
			Return _clientFtp
		End Get
	End Property

	''' <summary>
	''' Stores the host URL. Host writes it through SetUrl, and both connection builders read only
	''' its UrlHost part.
	''' </summary>
	Protected _host As New FtpDirectory
	Private m_Username As String
	Private m_Password As String
	''' <summary>
	''' Holds the port as text. An empty string means each library's default port is used.
	''' </summary>
	Private m_Port As String
	Private _bolPassiveMode As Boolean = True
	Private _bolFTPS As Boolean = False
	Private _bolSFTP As Boolean = False
	Private _bolDebugMode As Boolean = False

	Public Property Host As String
		Get
			Return _host.GetUrl()
		End Get
		Set(value As String)
			_host.SetUrl(value)
		End Set
	End Property
	Public Property Username As String
		Get
			Return m_Username
		End Get
		Set(value As String)
			m_Username = value
		End Set
	End Property
	Public Property Password() As String
		Get
			Return Me.m_Password
		End Get
		Set(value As String)
			Me.m_Password = value
		End Set
	End Property
	''' <summary>
	''' Ftp Port
	''' </summary>
	''' <returns></returns>
	Public Property Port() As String
		Get
			Return Me.m_Port
		End Get
		Set(value As String)
			Me.m_Port = value
		End Set
	End Property

	Public Property UsePassiveMode As Boolean
		Get
			Return _bolPassiveMode
		End Get
		Set(value As Boolean)
			_bolPassiveMode = value
		End Set
	End Property

	Public Property UseSsl As Boolean
		Get
			Return _bolFTPS
		End Get
		Set(value As Boolean)
			_bolFTPS = value
		End Set
	End Property
	Public Property UseSFTP As Boolean
		Get
			Return _bolSFTP
		End Get
		Set(value As Boolean)
			_bolSFTP = value
		End Set
	End Property

	''' <summary>
	''' When set, AddErrorMsg records the full exception text, including the stack trace, instead of
	''' just the message.
	''' </summary>
	Public WriteOnly Property DebugMode As Boolean
		Set(value As Boolean)
			_bolDebugMode = value
		End Set
	End Property
	''' <summary>
	''' Builds one error block from an optional source label and the exception. The source is
	''' extended with the FTP status description only when the exception is a WebException carrying
	''' an FtpWebResponse. For any other type the cast throws, is swallowed, and the status stays
	''' empty. The inner exception is preferred when present. Example: source "FTP" with message
	''' "denied" appends "FTP" + CRLF + "denied", and any later block is preceded by a blank line.
	''' </summary>
	Private Sub AddErrorMsg(strErrorSource As String, ex As Exception)
		Dim strFTPStatus As String = ""
		Try
			strFTPStatus = CType(CType(ex, WebException).Response, FtpWebResponse).StatusDescription
		Catch ex2 As Exception
		End Try
		If strFTPStatus <> "" Then strErrorSource = strErrorSource & " - " & strFTPStatus
		If _bolDebugMode Then
			_strError &= If(_strError = "", "", vbCrLf & vbCrLf) & If(strErrorSource = "", "", strErrorSource & vbCrLf) & If(ex.InnerException Is Nothing, ex, ex.InnerException).ToString
		Else
			_strError &= If(_strError = "", "", vbCrLf & vbCrLf) & If(strErrorSource = "", "", strErrorSource & vbCrLf) & If(ex.InnerException Is Nothing, ex.Message, ex.InnerException.Message)
		End If
	End Sub

	''' <summary>
	''' Root directory
	''' </summary>
	''' <returns></returns>
	Public ReadOnly Property IsRootDirectory As Boolean
		Get
			Return _host.IsRootDirectory
		End Get
	End Property
	''' <summary>
	''' True only while no error has been recorded since construction.
	''' </summary>
	Public ReadOnly Property IsValid As Boolean
		Get
			Return _strError = ""
		End Get
	End Property
	Public ReadOnly Property ErrorFTP As String
		Get
			Return _strError
		End Get
	End Property
	Public Sub New()

	End Sub
	''' <summary>
	''' connection with host; port taken from the host url if given
	''' </summary>
	''' <param name="strHost"></param>
	''' <param name="strUserName"></param>
	''' <param name="strPSW"></param>
	''' <param name="bolPassive">passive mode</param>

	Public Sub New(strHost As String, strUserName As String, strPSW As String, bolPassive As Boolean)
		' An empty port makes the main constructor derive the port from the URL.
		Me.New(strHost, "", strUserName, strPSW, bolPassive)
	End Sub
	''' <summary>
	''' Connection with host
	''' </summary>
	''' <param name="strHost"></param>
	''' <param name="strPort"></param>
	''' <param name="strUserName"></param>
	''' <param name="strPSW"></param>
	''' <param name="bolPassive">passive mode</param>
	Public Sub New(strHost As String, strPort As String, strUserName As String, strPSW As String, bolPassive As Boolean)
		_strError = ""
		_host = New FtpDirectory
		If strHost.StartsWith("//") Then strHost = "ftp:" & strHost
		If Not strHost.StartsWith("ftps://") AndAlso Not strHost.StartsWith("ftp://") Then strHost = "ftp://" & strHost
		If strPort = "" Then
			Dim m_SysUri As New Uri(strHost)
			If Not (m_SysUri.Port = -1 Or m_SysUri.IsDefaultPort) Then strPort = CStr(m_SysUri.Port)
		End If

		' The values are only stored here; no connection is opened until a client property is
		' first read.
		Host = strHost
		Username = strUserName
		Password = strPSW
		Port = strPort
		UsePassiveMode = bolPassive
	End Sub
	''' <summary>
	''' sftp connect
	''' </summary>
	Private Function GetSFTPConnection() As SftpClient
		Try
			Dim sftpNew As SftpClient
			If Port = "" Then
				' Without a port, SSH.NET connects on its default SSH port 22.
				sftpNew = New SftpClient(_host.UrlHost, Username, Password)
			Else
				' Prefixing "0" keeps the number unchanged, for example "2222" becomes "02222",
				' which converts to 2222.
				sftpNew = New SftpClient(_host.UrlHost, CInt("0" & Port), Username, Password)
			End If
			sftpNew.Connect()
			Return sftpNew
		Catch e As Exception
			' The original exception is kept as the inner exception, so AddErrorMsg reports the
			' library's own message.
			Throw New ConnectionException("Sftp Connect-Error" & vbCrLf & e.Message, e)
		End Try
	End Function

	''' <summary>
	''' ftp connect
	''' </summary>
	Private Function GetFTPConnection() As FluentFTP.FtpClient
		Try
			Dim client As FluentFTP.FtpClient
			If Port = "" Then
				' A port of 0 lets FluentFTP choose its default port.
				client = New FluentFTP.FtpClient(_host.UrlHost, Username, Password, 0)
			Else
				client = New FluentFTP.FtpClient(_host.UrlHost, Username, Password, CInt(Port))
			End If
			' UseSsl or an ftps host enables explicit TLS. UseSsl also restricts the TLS version to 1.3.
			If UseSsl OrElse Host.StartsWith("ftps://") Then
				client.Config.EncryptionMode = FtpEncryptionMode.Explicit
			End If
			If UseSsl Then
				client.Config.SslProtocols = SslProtocols.Tls13
			End If
			' Passive mode is set only on request; otherwise the library's default data connection
			' type applies.
			If UsePassiveMode Then
				client.Config.DataConnectionType = FtpDataConnectionType.PASV
			End If
			client.Connect()
			Return client
		Catch ex As Exception
			Throw New ConnectionException("FTP Connect-Error" & vbCrLf & ex.Message, ex)
		End Try
	End Function
	''' <summary>
	''' ftp list directory
	''' </summary>
	Public Function ListDirectory() As List(Of FtpDirectoryEntry)
		' On failure the method returns this empty list, which looks like an empty directory. Only
		' IsValid or ErrorFTP tell the two cases apart.
		Dim result As New List(Of FtpDirectoryEntry)
		If UseSFTP Then
			Dim FtpDirectoryEntryList As New List(Of FtpDirectoryEntry)
			Try
				' Lists the session's current working directory. Entries are copied unfiltered, so
				' any "." and ".." the server returns appear as directories.
				Dim sdl As IEnumerable(Of ISftpFile) = ClientSftp.ListDirectory(ClientSftp.WorkingDirectory)
				For Index As Integer = 0 To sdl.Count - 1
					FtpDirectoryEntryList.Add(New FtpDirectoryEntry With {.Name = sdl(Index).Name, .IsDirectory = sdl(Index).IsDirectory})
				Next
				result = FtpDirectoryEntryList
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
			Catch ex As Exception
				AddErrorMsg("SFTP", ex)
			End Try
		Else
			Try
				Dim resultFtp As FtpListItem() = ClientFtp.GetListing()
				Dim FtpDirectoryEntryList As New List(Of FtpDirectoryEntry)
				For Index As Integer = 0 To resultFtp.Length - 1
					' Only the Directory type sets IsDirectory; files, links and other types all
					' get False.
					FtpDirectoryEntryList.Add(New FtpDirectoryEntry With {.Name = resultFtp(Index).Name, .IsDirectory = resultFtp(Index).Type = FtpObjectType.Directory})
				Next
				result = FtpDirectoryEntryList
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
			Catch ex As FtpException
				AddErrorMsg("FTP", ex)
			Catch ex As Exception
				AddErrorMsg("FTP-Common", ex)
			End Try
		End If
		Return result
	End Function
	''' <summary>
	''' FTP
	''' </summary>
	''' <param name="directory"></param>
	''' <returns></returns>
	Public Function ChangeDirectory(directory As String) As Boolean
		' Returns True on success. In SFTP mode the server-resolved path is saved, so a relative
		' argument such as "sub" is stored as its absolute form for replay after a reconnect.
		If UseSFTP Then
			Try
				ClientSftp.ChangeDirectory(directory)
				_strSftpWorkDir = ClientSftp.WorkingDirectory
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
				Return False
			Catch ex As Exception
				AddErrorMsg("SFTP", ex)
				Return False
			End Try
		Else
			Try
				ClientFtp.SetWorkingDirectory(directory)
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
				Return False
			Catch ex As FtpException
				AddErrorMsg("FTP", ex)
				Return False
			Catch ex As Exception
				AddErrorMsg("FTP-Common", ex)
				Return False
			End Try
		End If
		Return True
	End Function
	Public Function DirectoryExists(directory As String) As Boolean
		If UseSFTP Then
			Try
				' Builds the path relative to the working directory after trimming slashes. For
				' example, "/sub/" under "/home/u" checks "/home/u/sub", so a leading slash does
				' not make the argument absolute.
				Dim snDir As String = directory.Trim("/"c)
				Dim pathDir As String = $"{ClientSftp.WorkingDirectory}/{snDir}"
				Dim resultDirExists As Boolean = ClientSftp.Exists(pathDir)
				Return resultDirExists
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
				Return False
			Catch ex As Exception
				AddErrorMsg("SFTP", ex)
				Return False
			End Try
		Else
			Try
				' The FTP branch passes the argument unchanged and lets FluentFTP resolve it.
				Return ClientFtp.DirectoryExists(directory)
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
				Return False
			Catch ex As FtpException
				AddErrorMsg("FTP", ex)
				Return False
			Catch ex As Exception
				AddErrorMsg("FTP-Common", ex)
				Return False
			End Try
		End If
	End Function

	''' <summary>
	''' Reading ClientSftp already forces a connection, so reaching the IsDBNull test means the
	''' session opened, and the test yields True for the connection info object. The disconnect then
	''' makes the next operation rebuild the session and restore the saved directory.
	''' </summary>
	Public Function CheckConnection() As Boolean
		If UseSFTP Then
			Try
				Dim bolConnected As Boolean = False
				If Not IsDBNull(ClientSftp.ConnectionInfo) Then
					bolConnected = True
				End If
				ClientSftp.Disconnect()
				Return bolConnected
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
			Catch ex As Exception
				AddErrorMsg("SFTP", ex)
			End Try
			Return False
		Else
			Try
				' Reading ClientFtp connects if needed; the result additionally requires a
				' completed login.
				Return ClientFtp.IsConnected AndAlso ClientFtp.IsAuthenticated
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
				Return False
			Catch ex As FtpException
				AddErrorMsg("FTP", ex)
				Return False
			Catch ex As Exception
				AddErrorMsg("FTP-Common", ex)
				Return False
			End Try
		End If
	End Function

	''' <summary>
	''' Runs three access checks in order: connect, upload an empty timestamped file, then delete it
	''' remotely. Each failing step appends its own step message after any messages from the
	''' underlying call. True is returned only when all steps pass.
	''' </summary>
	Public Function CheckAccessFTP(strTempDirPath As String) As Boolean
		Dim bolTest = False
		If Not CheckConnection() Then
			AddErrorMsg("", New Exception("Schritt 1: initialisieren"))
		Else
			' The millisecond timestamp keeps repeated checks from colliding on the same local or
			' remote name.
			Dim strTestfile As String = Path.Combine(strTempDirPath, "test_" & DateTime.Now.ToString("yyyyMMdd_HHmmssfff") & ".txt")
			If Not IO.File.Exists(strTestfile) Then IO.File.Create(strTestfile).Dispose()
			' If the local file could not be created, the upload is skipped and evaluation goes
			' straight to the delete step.
			If IO.File.Exists(strTestfile) AndAlso Not UploadFiles(strTestfile) Then
				AddErrorMsg("", New Exception("Schritt 2: Schreibrechte prüfen"))
			ElseIf Not DeleteFiles(Path.GetFileName(strTestfile)) Then
				AddErrorMsg("", New Exception("Schritt 3: Löschrechte prüfen"))
			Else
				bolTest = True
			End If
		End If
		Return bolTest
	End Function
	''' <summary>
	''' create directory
	''' </summary>
	''' <param name="directory"></param>
	Public Sub CreateDirectory(directory As String)
		If UseSFTP Then
			Try
				ClientSftp.CreateDirectory(directory)
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
			Catch ex As Exception
				AddErrorMsg("SFTP", ex)
			End Try
		Else
			Try
				' True makes FluentFTP also create any missing parent directories. The SFTP branch
				' above creates only the last path segment.
				ClientFtp.CreateDirectory(directory, True)
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
			Catch ex As FtpException
				AddErrorMsg("FTP", ex)
			Catch ex As Exception
				AddErrorMsg("FTP-Common", ex)
			End Try
		End If
	End Sub

	''' <summary>
	''' upload files
	''' </summary>
	''' <param name="pPaths"></param>
	''' <returns></returns>
	Public Function UploadFiles(ParamArray pPaths As String()) As Boolean
		' Copies the arguments into a list and delegates, so both transports are handled in one
		' place.
		Dim liPath As New List(Of String)
		For Index As Integer = 0 To pPaths.Length - 1
			liPath.Add(pPaths(Index))
		Next
		Return UploadFiles(liPath)
	End Function
	''' <summary>
	''' Upload files from List(Of String)
	''' </summary>
	''' <param name="paths"></param>
	''' <returns></returns>
	Public Function UploadFiles(paths As List(Of String)) As Boolean
		' Stops at the first failing file. Files uploaded before it stay on the server, and False
		' is returned.
		If UseSFTP Then
			Try
				For Index As Integer = 0 To paths.Count - 1
					Using fs As New FileStream(paths(Index), FileMode.Open, FileAccess.Read, FileShare.Read)
					' Set on every iteration, before each upload, so each transfer uses 4 KiB
					' chunks.
					ClientSftp.BufferSize = 4 * 1024 ' bypass Payload error large files
					' The remote name is the local file name, placed in the current working
					' directory.
					ClientSftp.UploadFile(fs, Path.GetFileName(paths(Index)))
					End Using
				Next
				Return True
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
				Return False
			Catch sshex As SshException
				AddErrorMsg("SFTP-Shh", sshex)
				Return False
			Catch ex As Exception
				AddErrorMsg("SFTP", ex)
				Return False
			End Try
		Else
			Try
				For Index As Integer = 0 To paths.Count - 1
					' Overwrite replaces an existing remote file, and True lets FluentFTP create a
					' missing remote directory.
					ClientFtp.UploadFile(paths(Index), Path.GetFileName(paths(Index)), FtpRemoteExists.Overwrite, True)
				Next
				Return True
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
				Return False
			Catch ex As FtpException
				AddErrorMsg("FTP", ex)
				Return False
			Catch ex As Exception
				AddErrorMsg("FTP-Common", ex)
				Return False
			End Try
		End If
	End Function
	''' <summary>
	''' download files
	''' </summary>
	''' <param name="pathToSave">relativ path</param>
	''' <param name="files">string ftp absolute path</param>
	''' <returns></returns>
	Public Function DownloadFiles(pathToSave As String, ParamArray files() As String) As Boolean
		' Each name serves as the remote path, and its file name as the local name under pathToSave.
		' FileMode.Create overwrites an existing local file.
		If UseSFTP Then
			Try
				For Index As Integer = 0 To files.Length - 1
					Dim file = files(Index)
					Using fs = New FileStream(Path.Combine(pathToSave, Path.GetFileName(file)), FileMode.Create)
						ClientSftp.DownloadFile(file, fs)
					End Using
				Next
				Return True
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
				Return False
			Catch ex As Exception
				AddErrorMsg("SFTP", ex)
				Return False
			End Try
		Else
			Try
				For Index As Integer = 0 To files.Length - 1
					Dim strFile As String = files(Index)
					' FluentFTP takes the local path first and the remote path second, the reverse
					' of the SFTP call above.
					ClientFtp.DownloadFile(Path.Combine(pathToSave, Path.GetFileName(strFile)), strFile)
				Next
				Return True
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
				Return False
			Catch ex As FtpException
				AddErrorMsg("FTP", ex)
				Return False
			Catch ex As Exception
				AddErrorMsg("FTP-Common", ex)
				Return False
			End Try
		End If
	End Function

	''' <summary>
	''' Names are resolved against the current working directory. The loop stops at the first
	''' failure, and a successful SFTP loop falls through to the final Return True.
	''' </summary>
	Public Function DeleteFiles(ParamArray files() As String) As Boolean
		If UseSFTP Then
			Try
				For Index As Integer = 0 To files.Length - 1
					Dim file = files(Index)
					ClientSftp.DeleteFile(file)
				Next
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
				Return False
			Catch ex As Exception
				AddErrorMsg("SFTP", ex)
				Return False
			End Try
		Else
			Try
				For Index As Integer = 0 To files.Length - 1
					Dim file = files(Index)
					ClientFtp.DeleteFile(file)
				Next
				Return True
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
				Return False
			Catch ex As FtpException
				AddErrorMsg("FTP", ex)
				Return False
			Catch ex As Exception
				AddErrorMsg("FTP-Common", ex)
				Return False
			End Try
		End If
		Return True
	End Function

	Public Function MoveFiles(moveToFolfder As String, ParamArray files() As String) As Boolean
		If UseSFTP Then
			Try
				For Index As Integer = 0 To files.Length - 1
					Dim file = files(Index)
					' The target is the folder joined to the argument as given. For example,
					' ("archive", "a.txt") becomes "archive/a.txt" and "in/a.txt" becomes
					' "archive/in/a.txt". After any caught SFTP error, execution falls through to
					' Return False at the end.
					ClientSftp.RenameFile(file, moveToFolfder + "/" + file, False)
				Next
				Return True
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
			Catch sshex As SshException
				AddErrorMsg("SFTP-Ssh", sshex)
			Catch ex As Exception
				AddErrorMsg("SFTP", ex)
			End Try
		Else
			Try
				For Index As Integer = 0 To files.Length - 1
					Dim file = files(Index)
					' Overwrite replaces a file already present at the target path.
					ClientFtp.MoveFile(file, moveToFolfder + "/" + file, FtpRemoteExists.Overwrite)
				Next
				Return True
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
				Return False
			Catch ex As FtpException
				AddErrorMsg("FTP", ex)
				Return False
			Catch ex As Exception
				AddErrorMsg("FTP-Common", ex)
				Return False
			End Try
		End If
		Return False
	End Function

	''' <summary>
	''' In SFTP mode this deletes the directory's files and subdirectories, skipping "." and "..",
	''' then the directory itself, all resolved under the working directory. Subdirectories are
	''' removed with a plain remove request, so they must already be empty.
	''' </summary>
	Public Sub DeleteDirectory(directory As String)
		If UseSFTP Then
			Try
				For Each ddirList As SftpFile In ClientSftp.ListDirectory(ClientSftp.WorkingDirectory + "/" + directory)
					Dim dirListS As SftpFile = ddirList
					If dirListS.Name <> "." AndAlso dirListS.Name <> ".." Then
						If dirListS.IsDirectory Then
							ClientSftp.DeleteDirectory(dirListS.FullName)
						Else
							ClientSftp.DeleteFile(dirListS.FullName)
						End If
					End If
				Next
				ClientSftp.DeleteDirectory(ClientSftp.WorkingDirectory + "/" + directory)
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
			Catch ex As Exception
				AddErrorMsg("SFTP", ex)
			End Try
		Else
			Try
				' The FTP branch passes the path unchanged to FluentFTP, relative to the working
				' directory unless it is absolute.
				ClientFtp.DeleteDirectory(directory)
			Catch ex As ConnectionException
				AddErrorMsg("", ex)
			Catch ex As FtpException
				AddErrorMsg("FTP", ex)
			Catch ex As Exception
				AddErrorMsg("FTP-Common", ex)
			End Try
		End If
	End Sub

	''' <summary>
	''' Raised by the connection builders and the client properties. Every operation catches it
	''' before its generic handlers and logs it without a source label. When it wraps a library
	''' error, AddErrorMsg shows the wrapped error's message.
	''' </summary>
	Private Class ConnectionException
		Inherits Exception

		Public Sub New(message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(message As String, ex As Exception)
			MyBase.New(message, ex)
		End Sub
	End Class
End Class
