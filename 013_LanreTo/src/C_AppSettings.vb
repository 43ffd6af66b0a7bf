' Gathers application settings into one shared dictionary and hands them out by key. A private
' CAppSettings instance is created when the class is first used. It fills the dictionary from
' C_Optionen values, the EINST_EMAIL rows and the current user's row, but only when C_Data.ConnOK
' holds, and LoadSettings rebuilds it later. GetAppSettings reads typed values with fallbacks of
' empty text, False or 0. The mail, POI and polygon properties build a new object from those keys
' on each read, so they reflect the latest load, while the appearance presets are fixed.
Imports System.Drawing
Imports System.DirectoryServices.AccountManagement
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex

Public NotInheritable Class C_AppSettings

#Region "Email Config Settings"

    ''' <summary>
    ''' Adds the mail keys for one configuration name, each as the name plus a suffix, such as
    ''' USER_HOST. Dictionary.Add throws on a key already present, so each name may be added only
    ''' once per dictionary; LoadSettings starts from a new dictionary for that reason.
    ''' </summary>
    Private Shared Sub AddEmailSettings(ByRef appSettings As Dictionary(Of String, Object),
                                       ByVal propertyName As String,
                                       ByVal UserID As Integer,
                                       ByVal showErrMsg As Boolean)

        ' The name goes in as a text literal with its single quotes doubled. UserID is appended
        ' after a 0, so 57 gives 057 and 0 gives 00, both read as numbers. When a shared row and
        ' the user's own row both match, the query has no ORDER BY, so which one comes first is
        ' not fixed.
        Dim dtbl As DataTable = C_Data.Table(" SELECT EINST_EMAIL.ID  " &
                                             ", EINST_EMAIL.PROPERTY_NAME  " &
                                             ", EINST_EMAIL.HOST " &
                                             ", EINST_EMAIL.DOMAIN " &
                                             ", EINST_EMAIL.PORT " &
                                             ", EINST_EMAIL.MAIL_FROM  " &
                                             ", EINST_EMAIL.USERNAME " &
                                             ", EINST_EMAIL.PASSWORD " &
                                             ", ISNULL(EINST_EMAIL.USE_SSL,0) USE_SSL " &
                                             ", ISNULL(EINST_EMAIL.USE_SYSTEM_SETTINGS,0) USE_SYSTEM_SETTINGS " &
                                             ", ISNULL(EINST_EMAIL.USE_DELIVERY_NOTIFICATION,0) USE_DELIVERY_NOTIFICATION " &
                                             ", ISNULL(EINST_EMAIL.USE_OUTLOOK,1) USE_OUTLOOK " &
                                             ", ISNULL(EINST_EMAIL.SEND_PROTOCOL,0) SEND_PROTOCOL  " &
                                             ", ISNULL(EINST_EMAIL.SEND_AUTH_TYPE,0) SEND_AUTH_TYPE  " &
                                             ", EINST_EMAIL.OUTLOOK_ACCOUNT " &
                                             "FROM  (select '" & Replace(propertyName, "'", "''") & "' PROPERTY) M  " &
                                             "LEFT JOIN EINST_EMAIL ON EINST_EMAIL.PROPERTY_NAME = M.PROPERTY  " &
                                             "AND ( EINST_EMAIL.ID_USERS IS NULL OR EINST_EMAIL.ID_USERS = 0" & UserID & " ) ")

        ' If no EINST_EMAIL row of this name is shared (ID_USERS NULL) or the user's own, the LEFT
        ' JOIN still returns one row of NULLs. The keys are then added with empty text and the
        ' ISNULL defaults, with USE_OUTLOOK being 1. Only the first row is used.
        If dtbl.Rows.Count > 0 Then

            appSettings.Add(propertyName & "_HOST", dtbl.Rows(0)("HOST").ToString())
            appSettings.Add(propertyName & "_PORT", dtbl.Rows(0)("PORT").ToString())

            ' These values are stored as the database returns them, not as text, so GetAppSettings
            ' either casts them or converts them on read.
            appSettings.Add(propertyName & "_SEND_PROTOCOL", dtbl.Rows(0)("SEND_PROTOCOL"))
            appSettings.Add(propertyName & "_SEND_AUTH_TYPE", dtbl.Rows(0)("SEND_AUTH_TYPE"))

            appSettings.Add(propertyName & "_USE_SSL", dtbl.Rows(0)("USE_SSL"))
            appSettings.Add(propertyName & "_USE_DELIVERY_NOTIFICATION", dtbl.Rows(0)("USE_DELIVERY_NOTIFICATION"))
            appSettings.Add(propertyName & "_USE_OUTLOOK", dtbl.Rows(0)("USE_OUTLOOK"))
            ' ToString turns a NULL account into empty text.
            appSettings.Add(propertyName & "_OUTLOOK_ACCOUNT", dtbl.Rows(0)("OUTLOOK_ACCOUNT").ToString())

            ' ISNULL gives 0 for a missing flag, so CBool does not see DBNull here.
            If CBool(dtbl.Rows(0)("USE_SYSTEM_SETTINGS")) Then
                Try
                    ' Late bound through Object, so its members are found at run time. The
                    ' account's mail address serves as both sender and user name, the domain is
                    ' the server its context is connected to, and the password is left empty.
                    Dim principal As Object = CurrentPrincipal()

                    appSettings.Add(propertyName & "_DOMAIN", principal.Context.ConnectedServer)
                    appSettings.Add(propertyName & "_MAIL_FROM", principal.EmailAddress)
                    appSettings.Add(propertyName & "_USERNAME", principal.EmailAddress)
                    appSettings.Add(propertyName & "_PASSWORD", "")

                    ' If a step above throws, the keys added before it stay, the rest are absent
                    ' and read back as defaults, and these Dispose calls are skipped.
                    principal.Context.Dispose()
                    principal.Dispose()

                Catch ex As Exception
                    ' The message carries code IN-GL-34 with the exception text; with showErrMsg
                    ' False the failure passes silently.
                    If showErrMsg Then C_MssgBox.Meldung("IN-GL-34{" & ex.Message & "}", ucMssgBoxTyp.Info, "", "")
                End Try
            Else

                appSettings.Add(propertyName & "_DOMAIN", dtbl.Rows(0)("DOMAIN").ToString())
                appSettings.Add(propertyName & "_MAIL_FROM", dtbl.Rows(0)("MAIL_FROM").ToString())
                appSettings.Add(propertyName & "_USERNAME", dtbl.Rows(0)("USERNAME").ToString())
                ' The stored password is passed through C_Password.PasswordDecryptGet, so the
                ' dictionary holds the decrypted value.
                appSettings.Add(propertyName & "_PASSWORD", C_Password.PasswordDecryptGet(dtbl.Rows(0)("PASSWORD").ToString(), "Midetor", "Midetor_vector"))

            End If

        End If

        dtbl = Nothing

    End Sub

    ''' <summary>
    ''' The current Windows account, in a method of its own: Mono has no System.DirectoryServices.AccountManagement,
    ''' and a method naming its types fails to compile there before its Try is entered.
    ''' </summary>
    Private Shared Function CurrentPrincipal() As Object
        Return UserPrincipal.Current
    End Function

    ''' <summary>
    ''' Builds a mail configuration from the keys AddEmailSettings wrote for propertyName and from
    ''' the shared OAuth keys. Any absent key, as when no load took place, yields empty text, False
    ''' or 0. SEND_AUTH_TYPE read as True selects OAuth2 and anything else Basic, while
    ''' SEND_PROTOCOL is cast to the SendProtocol enum.
    ''' </summary>
    Private Shared Function LoadEmailSettings(ByVal propertyName As String) As C_MailConfigaration

        Return New C_MailConfigaration(GetAppSettings(Of String)(propertyName & "_HOST"),
                                       GetAppSettings(Of String)(propertyName & "_PORT")) With {.SmtpFrom = GetAppSettings(Of String)(propertyName & "_MAIL_FROM"),
                                                                                                .SmtpUserName = GetAppSettings(Of String)(propertyName & "_USERNAME"),
                                                                                                .SmtpPassword = GetAppSettings(Of String)(propertyName & "_PASSWORD"),
                                                                                                .SmtpSSL = GetAppSettings(Of Boolean)(propertyName & "_USE_SSL"),
                                                                                                .SmtpNotifyEmail = GetAppSettings(Of Boolean)(propertyName & "_USE_DELIVERY_NOTIFICATION"),
                                                                                                .SmtpDomain = GetAppSettings(Of String)(propertyName & "_DOMAIN"),
                                                                                                .SendMailProtocol = CType(GetAppSettings(Of Integer)(propertyName & "_SEND_PROTOCOL"), C_MailConfigaration.SendProtocol),
                                                                                                .SendAuthType = If(GetAppSettings(Of Boolean)(propertyName & "_SEND_AUTH_TYPE") = True, C_MailConfigaration.AuthType.OAuth2, C_MailConfigaration.AuthType.Basic),
                                                                                                .AplicationClientId = GetAppSettings(Of String)("OAUTH_CLIENT_ID"),
                                                                                                .AplicationTenantId = GetAppSettings(Of String)("OAUTH_TENANT_ID"),
                                                                                                .AplicationSecret = GetAppSettings(Of String)("OAUTH_CLIENT_SECRET"),
                                                                                                .OAuthRedirectUri = GetAppSettings(Of String)("OAUTH_URL"),
                                                                                                .OAuthScopes = GetAppSettings(Of String)("OAUTH_SCOPES"),
                                                                                                .CheckUserNameMailFormat = False}
    End Function

    ''' <summary>
    ''' Fürs versendes Module Standard Send
    ''' </summary>
    Public Shared ReadOnly Property SmtpConfigVersandModuleStandard As C_MailConfigaration
        Get
            ' Each read builds a new object from the current dictionary, so changes made to the
            ' returned configuration are not kept.
            Dim clConfig = LoadEmailSettings("VERSANDMODUL")

            clConfig.CheckUserNameMailFormat = False

            Return clConfig
        End Get
    End Property

    Public Shared ReadOnly Property SmtpConfigEmail As C_MailConfigaration
        Get
            ' USER is the only name LoadSettings loads with ID_User, so it can pick up the user's
            ' own row; the other names get 0 and match rows whose ID_USERS is NULL or 0.
            Dim clConfig = LoadEmailSettings("USER")

            clConfig.CheckUserNameMailFormat = False

            Return clConfig
        End Get
    End Property

    Public Shared ReadOnly Property SmtpConfigEmailJALVEVIA As C_MailConfigaration
        Get
            Dim clConfig = LoadEmailSettings("LOGISTIK_JALVEVIA")

            clConfig.CheckUserNameMailFormat = False

            Return clConfig
        End Get
    End Property

    Public Shared ReadOnly Property SmtpConfigEmailFehler As C_MailConfigaration
        Get
            Dim clConfig = LoadEmailSettings("FEHLER_PROTOKOL")

            ' SSL is turned off here whatever USE_SSL holds.
            clConfig.SmtpSSL = False
            clConfig.CheckUserNameMailFormat = False

            Return clConfig
        End Get
    End Property

#End Region

#Region "Standart POI"

    Public Shared ReadOnly Property POI As C_SettingsPOI

        Get
            ' Red and 14 stay in place unless the stored marker is non-empty and the stored font
            ' size non-zero, since LoadPoiSettings takes only such values.
            Dim poiDef As New C_SettingsPOI("DEFAULT", "red", 14)
            poiDef.LoadPoiSettings(GetAppSettings(Of String)("GMAP_POI_" & poiDef.POITag & "_MARKER"),
                                GetAppSettings(Of Integer)("GMAP_POI_" & poiDef.POITag & "_FONT_SIZE"))

            Return poiDef
        End Get

    End Property

    ''' <summary>
    ''' Aktives POI
    ''' </summary>
    Public Shared ReadOnly Property POIActive As C_SettingsPOI

        Get
            ' Works like POI with the ACTIVE tag, whose defaults are green and 14.
            Dim poiAct As New C_SettingsPOI("ACTIVE", "green", 14)
            poiAct.LoadPoiSettings(GetAppSettings(Of String)("GMAP_POI_" & poiAct.POITag & "_MARKER"),
                                   GetAppSettings(Of Integer)("GMAP_POI_" & poiAct.POITag & "_FONT_SIZE"))
            Return poiAct
        End Get

    End Property

#End Region

#Region "Polygon"

    Public Shared ReadOnly Property Polygon As C_SettingsPolygon

        Get
            ' The defaults are an AliceBlue fill at alpha 155 and a MidnightBlue border of width
            ' 5. The four stored values for the DEFAULT tag go to LoadPolygonSettings. Each read
            ' creates a new brush and pen.
            Dim pg As New C_SettingsPolygon("DEFAULT", New SolidBrush(Color.FromArgb(155, Color.AliceBlue)), New Pen(New SolidBrush(Color.FromArgb(155, Color.MidnightBlue)), 5))
            pg.LoadPolygonSettings(GetAppSettings(Of String)("GMAP_POLYGON_" & pg.PolygonTag & "_BKG_COLOR"),
                                   GetAppSettings(Of Integer)("GMAP_POLYGON_" & pg.PolygonTag & "_BKG_TRANSP"),
                                   GetAppSettings(Of String)("GMAP_POLYGON_" & pg.PolygonTag & "_BORDER_COLOR"),
                                   GetAppSettings(Of Integer)("GMAP_POLYGON_" & pg.PolygonTag & "_BORDER_WIDTH"))

            Return pg
        End Get

    End Property

    Public Shared ReadOnly Property PolygonActive As C_SettingsPolygon

        Get
            ' Works like Polygon, with the ACTIVE tag and a LimeGreen fill.
            Dim pg As New C_SettingsPolygon("ACTIVE", New SolidBrush(Color.FromArgb(155, Color.LimeGreen)), New Pen(New SolidBrush(Color.FromArgb(155, Color.MidnightBlue)), 5))
            pg.LoadPolygonSettings(GetAppSettings(Of String)("GMAP_POLYGON_" & pg.PolygonTag & "_BKG_COLOR"),
                                   GetAppSettings(Of Integer)("GMAP_POLYGON_" & pg.PolygonTag & "_BKG_TRANSP"),
                                   GetAppSettings(Of String)("GMAP_POLYGON_" & pg.PolygonTag & "_BORDER_COLOR"),
                                   GetAppSettings(Of Integer)("GMAP_POLYGON_" & pg.PolygonTag & "_BORDER_WIDTH"))

            Return pg
        End Get

    End Property

#End Region

#Region "Appearance"
    ''' <summary>
    ''' Fixed presets, not read from the settings; each read returns a new instance, with Id 1 to 3
    ''' running from compressed to large.
    ''' </summary>
    Public Shared ReadOnly Property AppearanceCompressed As C_SettingsAppearance
        Get
            Return New C_SettingsAppearance With {
                         .Id = 1,
                         .Name = "Komprimiert",
                         .FontSize = 10,
                         .FontSizeSmall = 8,
                         .IconSize = 24}
        End Get
    End Property

    Public Shared ReadOnly Property AppearanceNormal As C_SettingsAppearance
        Get
            Return New C_SettingsAppearance With {
                         .Id = 2,
                         .Name = "Gemütlich",
                         .FontSize = 12,
                         .FontSizeSmall = 10,
                         .IconSize = 24}
        End Get
    End Property

    Public Shared ReadOnly Property AppearanceLarge As C_SettingsAppearance
        Get
            Return New C_SettingsAppearance With {
                         .Id = 3,
                         .Name = "Geräumig",
                         .FontSize = 14,
                         .FontSizeSmall = 12,
                         .IconSize = 36}
        End Get
    End Property

#End Region

#Region "Load App Settings"

    ''' <summary>
    ''' Holds the settings dictionary. When the constructor finds no connection, the dictionary
    ''' stays empty and every GetAppSettings call returns its fallback until LoadSettings runs.
    ''' </summary>
    Private Class CAppSettings
        Public _appValues As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

        Public Sub New()
            If C_Data.ConnOK Then LoadSettings(False)
        End Sub

        Public Sub LoadSettings(ByVal showErrMsg As Boolean)

            ' A new dictionary replaces the old one, so a reload does not throw on keys added
            ' before. LAENGE_DEC keeps 2 and turns anything else, such as 0 or 3, into 1. The
            ' flags become Booleans that are True only for 1, so 2 gives False.
            _appValues = New Dictionary(Of String, Object) From {
                {"LAENGE_DEC", If(C_Optionen.GetNumber("LAENGE_DEC") = 2, 2, 1)},
                {"DISABLE_SI_HE_04", C_Optionen.GetNumber("DISABLE_SI_HE_04")},
                {"HAB_LOS_KOPF_AUTO_INS", C_Optionen.GetNumber("HAB_LOS_KOPF_AUTO_INS") = 1},
                {"POLTER_AUTO_INS", C_Optionen.GetNumber("POLTER_AUTO_INS") = 1},
                {"INCOTERM_MATRIX", C_Optionen.GetNumber("INCOTERM_MATRIX") = 1},
                {"RECH_DRUCK_GESPERRT", C_Optionen.GetNumber("RECH_DRUCK_GESPERRT") = 1},
                {"MODULE_MESSANGER", C_Optionen.GetNumber("MODULE_MESSANGER") = 1},
                {"MODULE_TASK", C_Optionen.GetNumber("MODULE_TASK") = 1},
                {"VERM_DRUCK_CAPTION_GROUP", C_Optionen.GetNumber("VERM_DRUCK_CAPTION_GROUP") = 1}}

            Dim Standart_SRID As Integer = C_Optionen.GetNumber("STANDART_SRID")
            ' 0, an unset option, becomes SRID 4326; any other number is kept.
            _appValues.Add("STANDART_SRID", If(Standart_SRID = 0, 4326, Standart_SRID))

            _appValues.Add("WGS84_FORMAT", C_Optionen.GetText("WGS84_FORMAT"))
            _appValues.Add("GMAP_POLTER_TOOLTIP", C_Optionen.GetText("GMAP_POLTER_TOOLTIP"))

            Dim zoom As Integer = C_Optionen.GetNumber("GMAP_OVERVIEW_MAP_MAXZOOM")
            ' 0 or anything above 17 becomes 17: 20 gives 17, while 12 stays 12.
            _appValues.Add("GMAP_OVERVIEW_MAP_MAXZOOM",
                           If(zoom = 0 Or zoom > 17, 17, zoom))

            zoom = C_Optionen.GetNumber("GMAP_SINGLE_MAP_ZOOM")
            _appValues.Add("GMAP_SINGLE_MAP_ZOOM",
                           If(zoom = 0 Or zoom > 17, 17, zoom))

            Dim prov As String = C_Optionen.GetText("GMAP_OVERVIEW_MAP_PROVIDER")
            ' Empty text falls back to OpenStreetMapProvider.
            _appValues.Add("GMAP_OVERVIEW_MAP_PROVIDER",
                           If(prov = "", "OpenStreetMapProvider", prov))

            prov = C_Optionen.GetText("GMAP_SINGLE_MAP_PROVIDER")
            _appValues.Add("GMAP_SINGLE_MAP_PROVIDER",
                           If(prov = "", "OpenStreetMapProvider", prov))

            ' These keys match those that Polygon and PolygonActive build from their tags. They
            ' are stored raw, so an unset option gives 0 or empty text.
            For Each POITag In {"DEFAULT", "ACTIVE"}
                _appValues.Add("GMAP_POLYGON_" & POITag & "_BKG_COLOR", C_Optionen.GetText("GMAP_POLYGON_" & POITag & "_BKG_COLOR"))
                _appValues.Add("GMAP_POLYGON_" & POITag & "_BKG_TRANSP", C_Optionen.GetNumber("GMAP_POLYGON_" & POITag & "_BKG_TRANSP"))
                _appValues.Add("GMAP_POLYGON_" & POITag & "_BORDER_COLOR", C_Optionen.GetText("GMAP_POLYGON_" & POITag & "_BORDER_COLOR"))
                _appValues.Add("GMAP_POLYGON_" & POITag & "_BORDER_WIDTH", C_Optionen.GetNumber("GMAP_POLYGON_" & POITag & "_BORDER_WIDTH"))
            Next

            ' Read back by POI and POIActive, which keep their defaults for an empty marker and a
            ' zero size.
            For Each POITag In {"DEFAULT", "ACTIVE"}
                _appValues.Add("GMAP_POI_" & POITag & "_MARKER", C_Optionen.GetText("GMAP_POI_" & POITag & "_MARKER"))
                _appValues.Add("GMAP_POI_" & POITag & "_FONT_SIZE", C_Optionen.GetNumber("GMAP_POI_" & POITag & "_FONT_SIZE"))
            Next

            _appValues.Add("NG_CLIENT", C_Optionen.GetText("NG_CLIENT"))
            _appValues.Add("FEHLER_APP_MAIL", C_Optionen.GetText("FEHLER_APP_MAIL"))
            _appValues.Add("OAUTH_TENANT_ID", C_Optionen.GetText("OAUTH_TENANT_ID"))
            _appValues.Add("OAUTH_CLIENT_ID", C_Optionen.GetText("OAUTH_CLIENT_ID"))
            ' The client secret is decrypted the same way as the mail passwords.
            _appValues.Add("OAUTH_CLIENT_SECRET", C_Password.PasswordDecryptGet(C_Optionen.GetText("OAUTH_CLIENT_SECRET"), "Midetor", "Midetor_vector"))
            _appValues.Add("OAUTH_URL", C_Optionen.GetText("OAUTH_URL"))
            _appValues.Add("OAUTH_SCOPES", C_Optionen.GetText("OAUTH_SCOPES"))

            ' These run after the option keys and before the user columns. Since the column loop
            ' below skips names already present, option and mail keys win over same-named columns.
            AddEmailSettings(_appValues, "USER", ID_User, showErrMsg)
            AddEmailSettings(_appValues, "LOGISTIK_JALVEVIA", 0, showErrMsg)
            AddEmailSettings(_appValues, "FEHLER_PROTOKOL", 0, showErrMsg)
            AddEmailSettings(_appValues, "VERSANDMODUL", 0, showErrMsg)

            ' Loads the row of the substitute user when LanviVo.ID_USER_VERTRETER is set,
            ' otherwise the row of ID_User.
            Dim dtUsers As DataTable = C_Data.Table("midetor_USERS_SEL",
                               {C_Data.ParBindInt32("ID_USERS",
                               IIf(LanviVo.ID_USER_VERTRETER = 0,
                               ID_User, LanviVo.ID_USER_VERTRETER))})

            ' With no row found, an empty row is added, so every column still gets a key holding
            ' DBNull, which GetAppSettings turns into the fallback.
            If dtUsers.Rows.Count = 0 Then dtUsers.Rows.Add(dtUsers.NewRow)

            For ii = 0 To dtUsers.Columns.Count - 1
                Select Case dtUsers.Columns.Item(ii).ColumnName
                    ' These columns are never stored.
                    Case "KURZ", "LANG", "PASSWORD", "DATUM", "DATUM_ANDERUNG", "ANGELT_AM"

                    Case Else
                        If Not _appValues.ContainsKey(dtUsers.Columns.Item(ii).ColumnName) Then
                            _appValues.Add(dtUsers.Columns.Item(ii).ColumnName, dtUsers.Rows(0).Item(ii))
                        End If
                End Select
            Next
        End Sub

    End Class

    ''' <summary>
    ''' ReadOnly fixes only the instance; LoadSettings replaces the dictionary inside it.
    ''' </summary>
    Private Shared ReadOnly _config As New CAppSettings

    ''' <summary>
    ''' Returns the value under settingsKey as T. The fallback is empty text for String, False for
    ''' Boolean, 0 for Integer and Nothing for any other T. It is returned when the dictionary is
    ''' empty, the key is missing, or the value is Nothing or DBNull. Example: STANDART_SRID read as
    ''' Integer gives 4326 when the option was 0.
    ''' </summary>
    Public Shared Function GetAppSettings(Of T)(ByVal settingsKey As Object) As T

        Dim def_result As T = Nothing

        Select Case GetType(T)
            Case GetType(String)
                def_result = CTypeDynamic(Of T)("")

            Case GetType(Boolean)
                def_result = CTypeDynamic(Of T)(False)

            Case GetType(Integer)
                def_result = CTypeDynamic(Of T)(0)

        End Select

        ' An empty dictionary, as left when the constructor found no connection, gives the
        ' fallback.
        If _config._appValues.Count = 0 Then Return def_result

        If _config._appValues.ContainsKey(settingsKey) Then
            Dim res As Object = _config._appValues.Item(settingsKey)

            If res Is Nothing OrElse res Is DBNull.Value Then Return def_result

            Try
                ' A value already of type T is cast directly; any other is converted to T on
                ' return, and a conversion that throws is caught and gives the fallback.
                If TypeOf res Is T Then

                    def_result = DirectCast(res, T)

                Else
                    Return res
                End If

            Catch ex As Exception
                Return def_result
            End Try
        End If

        Return def_result

    End Function

    ''' <summary>
    ''' Reloads everything into the shared instance, showing mail errors unless showmsg is False.
    ''' Objects the properties returned earlier keep their old values.
    ''' </summary>
    Public Shared Sub LoadSettings(Optional ByVal showmsg As Boolean = True)
        _config.LoadSettings(showmsg)
    End Sub

#End Region

End Class
