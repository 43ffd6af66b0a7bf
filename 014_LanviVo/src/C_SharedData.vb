''' <summary>
''' The session's shared values (user, substitute, organisation, paths, look and settings), set at
''' start-up and login and read everywhere. A module, so that this assembly reads them unqualified.
''' </summary>
Public Module C_SharedData

    ' User and organisation of the session. ID_USER_VERTRETER is the user on whose behalf the
    ' logged-in user works (0 = none).
    Public ID_User As Integer
    Public ID_USER_VERTRETER As Integer
    Public ID_ACL As Integer
    Public User_Kurz As String = ""
    Public User_Lang As String = ""
    Public isAdminLogin As Boolean

    ' This process on this machine, as the lock rows record it.
    Public MachineName As String = Environment.MachineName
    Public ID_Process As Integer = Process.GetCurrentProcess().Id

    ' Paths
    ' The ini file of the program; the connection strings are kept in it too (DorlaVex C_ConnStr).
    Private _iniFilePath As String = ""
    Public Property IniFilePath As String
        Get
            Return _iniFilePath
        End Get
        Set(value As String)
            _iniFilePath = value
            DorlaVex.C_ConnStr.IniFilePath = value
        End Set
    End Property
    Public WindowsTempPath As String = ""
    Public PathPrintTemp As String = ""
    Public PathPrintTempLates As String = ""

    ' Look: skin, zoom in percent (100 = none), layout and ribbon settings.
    Public UserSkin As String = ""
    Public UserSkinPalette As String = ""
    Public Zoom As Integer = 100
    Public isLayout_2_0 As Boolean
    Public RibbStyle As String = ""
    Public RibbShowExpButton As Boolean
    Public WindowsTooltipGeo As Boolean

    ' Settings of the database
    Public DemoClient As String = ""
    Public DPAPIEnabled As Boolean
    Public DPAPIMasterPassword As String
    Public isFullTextInstalled As Boolean

End Module
