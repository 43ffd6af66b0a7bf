' Loads application options, map styling values, mail profiles and the current user's record into
' one shared key/value dictionary, and serves them through typed lookups that fall back to
' defaults. The private nested holder fills that dictionary when it is constructed, but only if
' the data connection is up. A public reload replaces the dictionary as a whole. Mail, point and
' polygon properties build a fresh object on every read from prefixed keys, so they reflect
' whatever the last load stored. Helper classes hold appearance presets and point-marker settings,
' and the marker settings can be written back to the option store.
Imports CalbeTra
Imports LanviVo
Imports DorlaVex
Imports System.DirectoryServices.AccountManagement


Public NotInheritable Class C_AppSettings
    Private Class CAppSettings
        ''' <summary>
        ''' GetAppSettings reads this directly. While it is empty nothing has been loaded, and every
        ''' lookup returns its type default.
        ''' </summary>
        Public _appValues As New Dictionary(Of String, Object)
        Public Sub New()
            ' Without a working connection the dictionary stays empty until the shared
            ' LoadSettings is called. Errors are not shown during this automatic load.
            If C_Data.ConnOK = True Then LoadSettings(False)
        End Sub
        Public Sub LoadSettings(showErrMsg As Boolean)
            ' A new dictionary is assigned instead of clearing the old one, so a reload starts
            ' empty and the Add calls below cannot collide with keys from an earlier load.
            ' LAENGE_DEC becomes 2 only when the option is exactly 2; any other value, such as 0
            ' or 3, gives 1. Flag options count as true only for the value 1, so 2 gives False.
            _appValues = New Dictionary(Of String, Object) From {
                    {"LAENGE_DEC", If(C_Optionen.GetNumber("LAENGE_DEC") = 2, 2, 1)},
                    {"DISABLE_SI_HE_04", C_Optionen.GetNumber("DISABLE_SI_HE_04")},
                    {"HAB_LOS_KOPF_AUTO_INS", C_Optionen.GetNumber("HAB_LOS_KOPF_AUTO_INS") = 1},
                    {"INCOTERM_MATRIX", C_Optionen.GetNumber("INCOTERM_MATRIX") = 1},
                    {"RECH_DRUCK_GESPERRT", C_Optionen.GetNumber("RECH_DRUCK_GESPERRT") = 1},
                    {"MODULE_MESSANGER", C_Optionen.GetNumber("MODULE_MESSANGER") = 1},
                    {"MODULE_TASK", C_Optionen.GetNumber("MODULE_TASK") = 1}
                }
            Dim reslt As Integer = 0

            reslt = C_Optionen.GetNumber("STANDART_SRID")
            ' An unset option reads as 0 and falls back to 4326; any nonzero value is kept as it
            ' is.
            _appValues.Add("STANDART_SRID", If(reslt = 0, 4326, reslt))
            _appValues.Add("WGS84_FORMAT", C_Optionen.GetText("WGS84_FORMAT"))
            _appValues.Add("GMAP_POLTER_TOOLTIP", C_Optionen.GetText("GMAP_POLTER_TOOLTIP"))

            reslt = C_Optionen.GetNumber("GMAP_OVERVIEW_MAP_MAXZOOM")
            ' Zoom is capped at 17, and 0 also means 17: 20 gives 17 and 12 stays 12, while a
            ' negative value passes through unchanged.
            _appValues.Add("GMAP_OVERVIEW_MAP_MAXZOOM", If(reslt = 0 Or reslt > 17, 17, reslt))
            reslt = C_Optionen.GetNumber("GMAP_SINGLE_MAP_ZOOM")
            _appValues.Add("GMAP_SINGLE_MAP_ZOOM", If(reslt = 0 Or reslt > 17, 17, reslt))
            Dim resTxt As String = C_Optionen.GetText("GMAP_OVERVIEW_MAP_PROVIDER")
            ' An empty provider name falls back to OpenStreetMapProvider.
            _appValues.Add("GMAP_OVERVIEW_MAP_PROVIDER", If(resTxt = "", "OpenStreetMapProvider", resTxt))
            resTxt = C_Optionen.GetText("GMAP_SINGLE_MAP_PROVIDER")
            _appValues.Add("GMAP_SINGLE_MAP_PROVIDER", If(resTxt = "", "OpenStreetMapProvider", resTxt))

            ' Builds keys for both the DEFAULT and ACTIVE tags, e.g.
            ' GMAP_POLYGON_ACTIVE_BKG_COLOR. These must match the tags of the Polygon and
            ' PolygonActive objects, which compose the same names when reading.
            For Each strType As String In {"DEFAULT", "ACTIVE"}
                _appValues.Add("GMAP_POLYGON_" + strType + "_BKG_COLOR", C_Optionen.GetText("GMAP_POLYGON_" + strType + "_BKG_COLOR"))
                _appValues.Add("GMAP_POLYGON_" + strType + "_BKG_TRANSP", C_Optionen.GetNumber("GMAP_POLYGON_" + strType + "_BKG_TRANSP"))
                _appValues.Add("GMAP_POLYGON_" + strType + "_BORDER_COLOR", C_Optionen.GetText("GMAP_POLYGON_" + strType + "_BORDER_COLOR"))
                _appValues.Add("GMAP_POLYGON_" + strType + "_BORDER_WIDTH", C_Optionen.GetNumber("GMAP_POLYGON_" + strType + "_BORDER_WIDTH"))
            Next
            ' Point keys follow the same pattern and are read back through the POITag of POI and
            ' POIActive.
            For Each strType As String In {"DEFAULT", "ACTIVE"}
                _appValues.Add("GMAP_POI_" + strType + "_MARKER", C_Optionen.GetText("GMAP_POI_" + strType + "_MARKER"))
                _appValues.Add("GMAP_POI_" + strType + "_FONT_SIZE", C_Optionen.GetNumber("GMAP_POI_" + strType + "_FONT_SIZE"))
            Next
            _appValues.Add("NG_CLIENT", C_Optionen.GetText("NG_CLIENT"))

            _appValues.Add("FEHLER_APP_MAIL", C_Optionen.GetText("FEHLER_APP_MAIL"))

            ' These OAuth values are stored once and shared by every mail profile that
            ' LoadEmailSettings builds.
            _appValues.Add("OAUTH_TENANT_ID", C_Optionen.GetText("OAUTH_TENANT_ID"))
            _appValues.Add("OAUTH_CLIENT_ID", C_Optionen.GetText("OAUTH_CLIENT_ID"))
            _appValues.Add("OAUTH_CLIENT_SECRET", C_Optionen.GetText("OAUTH_CLIENT_SECRET"))
            _appValues.Add("OAUTH_URL", C_Optionen.GetText("OAUTH_URL"))
            _appValues.Add("OAUTH_SCOPES", C_Optionen.GetText("OAUTH_SCOPES"))


            ' Each call adds a block of keys prefixed with the profile name, such as USER_HOST, so
            ' profile names must differ or Add throws on a repeated key. Only the USER profile is
            ' filtered by the logged-in user's ID; the other profiles pass 0.
            AddEmailSettings(_appValues, "USER", C_SharedData.ID_User, showErrMsg)
            AddEmailSettings(_appValues, "LOGISTIK_JALVEVIA", 0, showErrMsg)
            AddEmailSettings(_appValues, "FEHLER_PROTOKOL", 0, showErrMsg)
            AddEmailSettings(_appValues, "VERSANDMODUL", 0, showErrMsg)

            ' Reads the substitute user's record when one is set, otherwise the logged-in user's.
            Dim tblUsers As DataTable = C_Data.Table("midetor_USERS_SEL", {C_Data.ParBindInt32("ID_USERS", IIf(C_SharedData.ID_USER_VERTRETER = 0, C_SharedData.ID_User, C_SharedData.ID_USER_VERTRETER))})
            ' When no user matches, a blank row is added, so every column maps to DBNull and
            ' GetAppSettings returns defaults for them.
            If tblUsers.Rows.Count = 0 Then tblUsers.Rows.Add(tblUsers.NewRow)
            For i As Integer = 0 To tblUsers.Columns.Count - 1
                Select Case tblUsers.Columns(i).ColumnName
                    Case "KURZ", "LANG", "PASSWORD", "DATUM", "DATUM_ANDERUNG", "ANGELT_AM" : ' nicht hinzufügen
                    Case Else
                        ' A column whose name clashes with a key already loaded above is skipped,
                        ' so the earlier option value wins.
                        If Not _appValues.ContainsKey(tblUsers.Columns(i).ColumnName) Then _appValues.Add(tblUsers.Columns(i).ColumnName, tblUsers.Rows(0).Item(i))
                End Select
            Next

        End Sub

    End Class
    ''' <summary>
    ''' Created on the first use of any shared member of this class. Because the field is ReadOnly,
    ''' a reload changes only the dictionary inside it, never the instance.
    ''' </summary>
    Private Shared ReadOnly _config As New CAppSettings()

    ''' <summary>
    ''' Queries the e-mail settings row for one profile and adds its connection, authentication and
    ''' sender keys under the profile prefix. The derived table M always yields one row, and the
    ''' LEFT JOIN keeps that row even when no settings row matches. In that case the text columns
    ''' become empty strings and the ISNULL columns take their defaults: 1 for USE_OUTLOOK, 0 for
    ''' the others. Rows with a null ID_USERS match regardless of UserID, and only the first
    ''' returned row is read.
    ''' </summary>
    Private Shared Sub AddEmailSettings(ByRef appSettings As Dictionary(Of String, Object), propertyName As String, UserID As Integer, showErrMsg As Boolean)
        Dim tbl As DataTable = C_Data.Table(" SELECT EINST_EMAIL.ID " _
                 & " , EINST_EMAIL.PROPERTY_NAME " _
                 & " , EINST_EMAIL.HOST" _
                 & " , EINST_EMAIL.DOMAIN" _
                 & " , EINST_EMAIL.PORT" _
                 & " , EINST_EMAIL.MAIL_FROM " _
                & " , EINST_EMAIL.USERNAME" _
                & " , EINST_EMAIL.PASSWORD" _
                & " , ISNULL(EINST_EMAIL.USE_SSL,0) USE_SSL" _
                & " , ISNULL(EINST_EMAIL.USE_SYSTEM_SETTINGS,0) USE_SYSTEM_SETTINGS" _
                 & " , ISNULL(EINST_EMAIL.USE_DELIVERY_NOTIFICATION,0) USE_DELIVERY_NOTIFICATION" _
                & " , ISNULL(EINST_EMAIL.USE_OUTLOOK,1) USE_OUTLOOK" _
                & " , ISNULL(EINST_EMAIL.SEND_PROTOCOL,0) SEND_PROTOCOL " _
                & " , ISNULL(EINST_EMAIL.SEND_AUTH_TYPE,0) SEND_AUTH_TYPE " _
                & " , EINST_EMAIL.OUTLOOK_ACCOUNT" _
                & " FROM " _
                & " (select '" + propertyName + "' PROPERTY) M " _
                & " LEFT JOIN EINST_EMAIL ON EINST_EMAIL.PROPERTY_NAME = M.PROPERTY " _
                & " AND (EINST_EMAIL.ID_USERS IS NULL OR EINST_EMAIL.ID_USERS = 0" & UserID & ")")
        If tbl.Rows.Count > 0 Then
            appSettings.Add(propertyName & "_HOST", tbl.Rows(0).Item("HOST").ToString())
            appSettings.Add(propertyName & "_PORT", tbl.Rows(0).Item("PORT").ToString())
            ' These stay as raw database values; GetAppSettings converts them to Integer or
            ' Boolean when they are read.
            appSettings.Add(propertyName & "_SEND_PROTOCOL", tbl.Rows(0).Item("SEND_PROTOCOL"))
            appSettings.Add(propertyName & "_SEND_AUTH_TYPE", tbl.Rows(0).Item("SEND_AUTH_TYPE"))
            appSettings.Add(propertyName & "_USE_SSL", tbl.Rows(0).Item("USE_SSL"))
            appSettings.Add(propertyName & "_USE_DELIVERY_NOTIFICATION", tbl.Rows(0).Item("USE_DELIVERY_NOTIFICATION"))
            appSettings.Add(propertyName & "_USE_OUTLOOK", tbl.Rows(0).Item("USE_OUTLOOK"))
            appSettings.Add(propertyName & "_OUTLOOK_ACCOUNT", tbl.Rows(0).Item("OUTLOOK_ACCOUNT").ToString())

            ' With system settings, the domain, sender and login come from the current user's
            ' directory account instead of the stored row, and the password is left empty.
            If CType(tbl.Rows(0).Item("USE_SYSTEM_SETTINGS"), Boolean) = True Then
                Try

                    Using userPrincipal As UserPrincipal = UserPrincipal.Current
                        Using principalCtx As PrincipalContext = userPrincipal.Context
                            appSettings.Add(propertyName & "_DOMAIN", userPrincipal.Context.ConnectedServer)
                            appSettings.Add(propertyName & "_MAIL_FROM", userPrincipal.EmailAddress)
                            appSettings.Add(propertyName & "_USERNAME", userPrincipal.EmailAddress)
                            appSettings.Add(propertyName & "_PASSWORD", "")
                        End Using
                    End Using
                Catch ex As Exception
                    ' If the directory lookup fails, some or all of the four sender keys may be
                    ' missing, so later lookups for them return empty strings. The message appears
                    ' only when the caller asked for it.
                    If showErrMsg Then
                        C_MssgBox.Meldung("IN-GL-34{" & ex.Message & "}", ucMssgBoxTyp.Information, "", "")
                    End If
                End Try
            Else
                appSettings.Add(propertyName & "_DOMAIN", tbl.Rows(0).Item("DOMAIN").ToString())
                appSettings.Add(propertyName & "_MAIL_FROM", tbl.Rows(0).Item("MAIL_FROM").ToString())
                appSettings.Add(propertyName & "_USERNAME", tbl.Rows(0).Item("USERNAME").ToString())
                ' The stored password is decrypted before it is kept in the dictionary.
                appSettings.Add(propertyName & "_PASSWORD", c_cryption.decrypt("Midetor", "Midetor_vector", tbl.Rows(0).Item("PASSWORD").ToString()))
            End If
        End If

        tbl = Nothing
    End Sub

    ''' <summary>
    ''' Assembles a mail configuration from the keys that one AddEmailSettings call stored under the
    ''' given prefix, plus the shared OAuth keys. Missing keys yield empty, False or 0.
    ''' SEND_AUTH_TYPE is read as Boolean: a value that reads as True selects OAuth2, and anything
    ''' else, including a missing key, selects None.
    ''' </summary>
    Private Shared Function LoadEmailSettings(propertyName As String) As C_MailConfigaration
        Dim clsCfg As New C_MailConfigaration(GetAppSettings(Of String)(propertyName & "_HOST"), GetAppSettings(Of String)(propertyName & "_PORT")) With {
                .SmtpFrom = GetAppSettings(Of String)(propertyName & "_MAIL_FROM"),
                .SmtpUserName = GetAppSettings(Of String)(propertyName & "_USERNAME"),
                .SmtpPassword = GetAppSettings(Of String)(propertyName & "_PASSWORD"),
                .SmtpSSL = GetAppSettings(Of Boolean)(propertyName & "_USE_SSL"),
                .SmtpNotifyEmail = GetAppSettings(Of Boolean)(propertyName & "_USE_DELIVERY_NOTIFICATION"),
                .SmtpDomain = GetAppSettings(Of String)(propertyName & "_DOMAIN"),
                .SendMailProtocol = GetAppSettings(Of Integer)(propertyName & "_SEND_PROTOCOL"),
                .SendAuthType = If(GetAppSettings(Of Boolean)(propertyName & "_SEND_AUTH_TYPE"), C_MailConfigaration.AuthType.OAuth2, C_MailConfigaration.AuthType.None),
                .AplicationClientId = GetAppSettings(Of String)("OAUTH_CLIENT_ID"),
                .AplicationTenantId = GetAppSettings(Of String)("OAUTH_TENANT_ID"),
                .AplicationSecret = GetAppSettings(Of String)("OAUTH_CLIENT_SECRET"),
                .OAuthRedirectUri = GetAppSettings(Of String)("OAUTH_URL"),
                .OAuthScopes = GetAppSettings(Of String)("OAUTH_SCOPES"),
                .CheckUserNameMailFormat = False
                }
        Return clsCfg
    End Function

    Public Shared ReadOnly Property SmtpConfigVersandModule As C_MailConfigaration
        Get
            ' Each read builds a new configuration from the current dictionary, so values changed
            ' by LoadSettings show up on the next access.
            Dim ret As C_MailConfigaration = LoadEmailSettings("VERSANDMODUL")
            ret.CheckUserNameMailFormat = False
            Return ret
        End Get
    End Property
    Public Shared ReadOnly Property SmtpConfigEmail As C_MailConfigaration
        Get
            Dim ret As C_MailConfigaration = LoadEmailSettings("USER")
            ret.CheckUserNameMailFormat = False
            Return ret
        End Get
    End Property
    Public Shared ReadOnly Property SmtpConfigEmailJALVEVIA As C_MailConfigaration
        Get
            Dim ret As C_MailConfigaration = LoadEmailSettings("LOGISTIK_JALVEVIA")
            ret.CheckUserNameMailFormat = False
            Return ret
        End Get
    End Property
    Public Shared ReadOnly Property SmtpConfigEmailFehler As C_MailConfigaration
        Get
            Dim ret As C_MailConfigaration = LoadEmailSettings("FEHLER_PROTOKOL")
            ' SSL is switched off for the error-log profile whatever the stored USE_SSL value
            ' says.
            ret.SmtpSSL = False
            ret.CheckUserNameMailFormat = False
            Return ret
        End Get
    End Property

    Public Shared ReadOnly Property POI As C_SettingsPOI
        Get
            ' Red marker and size 14 are the defaults. LoadPoiSettings replaces them only with a
            ' non-empty marker name or a nonzero font size.
            Dim ret As New C_SettingsPOI("DEFAULT", "red", 14)
            ret.LoadPoiSettings(GetAppSettings(Of String)("GMAP_POI_" + ret.POITag + "_MARKER"), GetAppSettings(Of Integer)("GMAP_POI_" + ret.POITag + "_FONT_SIZE"))
            Return ret
        End Get
    End Property

    Public Shared ReadOnly Property POIActive As C_SettingsPOI
        Get
            Dim ret As New C_SettingsPOI("ACTIVE", "green", 14)
            ret.LoadPoiSettings(GetAppSettings(Of String)("GMAP_POI_" + ret.POITag + "_MARKER"), GetAppSettings(Of Integer)("GMAP_POI_" + ret.POITag + "_FONT_SIZE"))
            Return ret
        End Get
    End Property
    Public Shared ReadOnly Property Polygon As C_SettingsPolygon
        Get
            ' Starts from a default fill with alpha 155 and a 5-wide border pen, then hands the
            ' stored polygon options, looked up by this object's tag, to LoadPolygonSettings.
            Dim ret As New C_SettingsPolygon("DEFAULT", New SolidBrush(Color.FromArgb(155, Color.AliceBlue)), New Pen(New SolidBrush(Color.FromArgb(155, Color.MidnightBlue)), 5))
            ret.LoadPolygonSettings(GetAppSettings(Of String)("GMAP_POLYGON_" + ret.PolygonTag + "_BKG_COLOR"), GetAppSettings(Of Integer)("GMAP_POLYGON_" + ret.PolygonTag + "_BKG_TRANSP"), GetAppSettings(Of String)("GMAP_POLYGON_" + ret.PolygonTag + "_BORDER_COLOR"), GetAppSettings(Of Integer)("GMAP_POLYGON_" + ret.PolygonTag + "_BORDER_WIDTH"))
            Return ret
        End Get
    End Property

    Public Shared ReadOnly Property PolygonActive As C_SettingsPolygon
        Get
            Dim ret As New C_SettingsPolygon("ACTIVE", New SolidBrush(Color.FromArgb(155, Color.LimeGreen)), New Pen(New SolidBrush(Color.FromArgb(155, Color.MidnightBlue)), 5))
            ret.LoadPolygonSettings(GetAppSettings(Of String)("GMAP_POLYGON_" + ret.PolygonTag + "_BKG_COLOR"), GetAppSettings(Of Integer)("GMAP_POLYGON_" + ret.PolygonTag + "_BKG_TRANSP"), GetAppSettings(Of String)("GMAP_POLYGON_" + ret.PolygonTag + "_BORDER_COLOR"), GetAppSettings(Of Integer)("GMAP_POLYGON_" + ret.PolygonTag + "_BORDER_WIDTH"))
            Return ret
        End Get
    End Property
    ''' <summary>
    ''' Three fixed appearance presets with Ids 1 to 3, growing in font and icon size; each read
    ''' returns a new object.
    ''' </summary>
    Public Shared ReadOnly Property AppearanceCompressed As C_SettingsAppearance
        Get
            Return New C_SettingsAppearance() With {.Id = 1, .Name = "Komprimiert", .FontSize = 10, .FontSizeSmall = 8, .IconSize = 24}
        End Get
    End Property
    Public Shared ReadOnly Property AppearanceNormal As C_SettingsAppearance
        Get
            Return New C_SettingsAppearance() With {.Id = 2, .Name = "Gemütlich", .FontSize = 12, .FontSizeSmall = 10, .IconSize = 24}
        End Get
    End Property
    Public Shared ReadOnly Property AppearanceLarge As C_SettingsAppearance
        Get
            Return New C_SettingsAppearance() With {.Id = 3, .Name = "Geräumig", .FontSize = 14, .FontSizeSmall = 12, .IconSize = 36}
        End Get
    End Property

    ''' <summary>
    ''' Returns the stored value for a key as T, or the type default when the dictionary is empty,
    ''' the key is missing, the value is Nothing or DBNull, or conversion throws. The default is an
    ''' empty string for String, False for Boolean, 0 for Integer and Nothing for any other type.
    ''' </summary>
    Public Shared Function GetAppSettings(Of T)(settingsKey As Object) As T
        Dim res_Value As T = Nothing
        Dim res_Value_default As T = Nothing
        Select Case GetType(T)
            Case GetType(String)
                res_Value_default = CTypeDynamic(Of T)("")
            Case GetType(Boolean)
                res_Value_default = CTypeDynamic(Of T)(False)
            Case GetType(Integer)
                res_Value_default = CTypeDynamic(Of T)(0)
        End Select

        If (_config._appValues.Count = 0) Then Return res_Value_default
        If _config._appValues.ContainsKey(CStr(settingsKey)) Then
            Dim resRaw As Object = _config._appValues(CStr(settingsKey))
            If resRaw Is Nothing OrElse resRaw Is DBNull.Value Then Return res_Value_default
            Try
                ' A value already of type T is returned as it is. Otherwise a conversion is tried,
                ' e.g. an integer USE_SSL column read as Boolean.
                If TypeOf resRaw Is T Then
                    res_Value = DirectCast(resRaw, T)
                Else
                    Return CType(resRaw, T)

                End If
            Catch ex As Exception
                Return res_Value_default
            End Try

        Else
            Return res_Value_default
        End If
        Return res_Value
    End Function

    ''' <summary>
    ''' Rebuilds the whole dictionary from the database, e.g. after options were saved. showmsg
    ''' controls whether directory lookup errors are shown.
    ''' </summary>
    Public Shared Sub LoadSettings(Optional showmsg As Boolean = True)
        _config.LoadSettings(showmsg)
    End Sub
End Class
''' <summary>
''' Plain holder for one appearance preset's font and icon sizes.
''' </summary>
Public Class C_SettingsAppearance
    Public Property Id As Integer
    Public Property Name As String
    Public Property FontSize As Integer

    Public Property FontSizeSmall As Integer
    Public Property IconSize As Integer

End Class

''' <summary>
''' Marker settings for one map point tag, DEFAULT or ACTIVE as used above, with a tooltip font kept
''' in step with the size.
''' </summary>
Public Class C_SettingsPOI
    ''' <summary>
    ''' Field initializers run before this body, so PtooltipSize is already 14 and the setter
    ''' rebuilds the font only when the size passed in differs.
    ''' </summary>
    Public Sub New(type As String, MarkerType As String, ToolTipFontSize As Integer)
        _strType = type
        MarkerIconName = MarkerType
        ToolTipSize = ToolTipFontSize
    End Sub

    ''' <summary>
    ''' An empty marker name or a zero size means unset and keeps the current value.
    ''' </summary>
    Sub LoadPoiSettings(strMarkerName As String, intFontSize As Integer)
        If strMarkerName <> "" Then Me.MarkerIconName = strMarkerName
        If intFontSize <> 0 Then ToolTipSize = intFontSize
    End Sub
    Sub ApplyPoiSettings(strMarkerName As String, intFontSize As Integer)
        LoadPoiSettings(strMarkerName, intFontSize)

    End Sub

    ''' <summary>
    ''' Writes under the same key names that LoadSettings reads, but the shared dictionary is not
    ''' updated until C_AppSettings.LoadSettings runs again. Failures are reported in a message box
    ''' and not rethrown.
    ''' </summary>
    Public Sub SavePoiSettings()
        Try
            C_Optionen.SetText("GMAP_POI_" & _strType & "_MARKER", MarkerIconName)
            ' Saves the clamped size, so a size set to 40 is written as 25.
            C_Optionen.SetNumber("GMAP_POI_" & _strType & "_FONT_SIZE", ToolTipSize)
        Catch ex As Exception
            C_MssgBox.ucMssgBox("Fehler POI:" & ex.Message, ucMssgBoxTyp.Critical, "", "")
        End Try

    End Sub
    Private defFont As New Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold, GraphicsUnit.Pixel)
    Private ReadOnly _strType As String = ""
    Public ReadOnly Property POITag As String
        Get
            Return _strType
        End Get
    End Property
    Public ReadOnly Property POIType As String
        Get
            ' ACTIVE gets its own label, and every other tag reads as Punkt; ToString returns this
            ' label.
            Select Case _strType
                Case "ACTIVE"
                    Return "Active Punkt"
                Case Else
                    Return "Punkt"
            End Select
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return POIType.ToString()
    End Function
    Private Property PtooltipSize As Integer = 14
    ''' <summary>
    ''' The stored size is kept unclamped but read within 8 to 25: 30 reads as 25, 5 as 8 and 12 as
    ''' 12.
    ''' </summary>
    Public Property ToolTipSize As Integer
        Get
            If (PtooltipSize >= 8) Then
                Return If(PtooltipSize <= 25, PtooltipSize, 25)
            Else
                Return 8
            End If
        End Get
        Set(value As Integer)
            If (PtooltipSize <> value) Then
                PtooltipSize = value
                ' The font is built from the clamped getter, so setting 40 gives a 25-pixel bold
                ' font.
                defFont = New Font(FontFamily.GenericSansSerif, ToolTipSize, FontStyle.Bold, GraphicsUnit.Pixel)
            End If
        End Set
    End Property
    Private Property MarkerIcon As String
    Public Property MarkerIconName As String
        Get
            Return MarkerIcon
        End Get
        Set(value As String)
            MarkerIcon = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the font built at the last size change instead of creating a new one on each read.
    ''' </summary>
    Public ReadOnly Property ToolTipFont As Font
        Get
            Return defFont
        End Get
    End Property

End Class
