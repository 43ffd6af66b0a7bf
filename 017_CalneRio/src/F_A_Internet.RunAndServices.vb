' Lets the user view and edit the program's internet settings: proxy, allowed TLS/SSL protocols,
' several web-service endpoints, geo, OAuth, EUDR and XRechnung validation. Run fills the controls
' from stored options through RefreshData, switches to view mode with EnableButtons(True) and
' shows the form modally. The edit button switches to edit mode. Save validates each group's
' required fields, writes the options back with secrets encrypted, applies proxy and protocol
' settings through C_WebService, then returns to view mode and reloads. Proxy values from the INI
' file override the stored options and lock the proxy fields.
Imports CalbeTra
Imports JalviVia
Imports WfpPtpgCore
Imports LanviVo
Imports WfpLocCore
Imports WfpMailingCore
Imports CyvaTra
Imports LanreTo

Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTreeList
Imports DevExpress.Data
Imports DevExpress.XtraBars

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Net

Partial Public Class F_A_Internet
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Methods"

    ''' <summary>
    ''' bolReadOnly is set first because EnableButtons reads it to decide whether the edit button
    ''' may be enabled. ShowDialog blocks until the form closes.
    ''' </summary>
    Public Sub Run(ByVal _bolReadOnly As Boolean)
        bolReadOnly = _bolReadOnly

        C_Loc.LoadFormStrings(Me, True)

        Dim objFormAction As New C_FormAction(Me)
        objFormAction.InitCustomActionMenu()

        RefreshData()

        EnableButtons(True)

        C_Position.LoadFormDX(Me)

        ' Proxy password and OAuth client secret are masked; RefreshData fills them with decrypted
        ' plain text.
        uctProxyPsw.valuePasswordChar = "*"
        uctOAuthClientSecret.valuePasswordChar = "*"

        Me.ShowDialog()

    End Sub
    ''' <summary>
    ''' Value True means view mode and False means edit mode; every group box receives Not Value.
    ''' Example: Run passes True with read-only False, so only Edit and Close are active. Edit
    ''' passes False, which enables Save and Cancel and disables Edit and Close.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX((Not Value), Me.gcProxy)
        JalviVia.C_Layout.EnabledGroupBoxDX((Not Value), Me.gcSSLTLSProtokol)
        JalviVia.C_Layout.EnabledGroupBoxDX((Not Value), Me.gcBEVService)
        JalviVia.C_Layout.EnabledGroupBoxDX((Not Value), Me.gcGeoService)
        JalviVia.C_Layout.EnabledGroupBoxDX((Not Value), Me.gcAppService)
        JalviVia.C_Layout.EnabledGroupBoxDX((Not Value), Me.gcObneZoPortalService)
        JalviVia.C_Layout.EnabledGroupBoxDX((Not Value), Me.gcObneZoService)
        JalviVia.C_Layout.EnabledGroupBoxDX((Not Value), Me.gcWfpNLService)
        JalviVia.C_Layout.EnabledGroupBoxDX((Not Value), Me.gcOAuth)
        JalviVia.C_Layout.EnabledGroupBoxDX((Not Value), Me.gcEudr)
        JalviVia.C_Layout.EnabledGroupBoxDX((Not Value), Me.gcXRech)

        Me.bbiBearbeiten.Enabled = Value And Not bolReadOnly
        Me.bbiSpeichern.Enabled = Not Value
        Me.bbiAbbrechen.Enabled = Not Value
        Me.bbiClose.Enabled = Value

        ' Both radio groups and the protocol list are read-only exactly when Save is disabled,
        ' that is, in view mode.
        Me.rgAppService.ReadOnly = Not Me.bbiSpeichern.Enabled
        Me.rgNLService.ReadOnly = Not Me.bbiSpeichern.Enabled
        Me.lcbSecurityProtocol.ReadOnly = Not Me.bbiSpeichern.Enabled


        ' The check action is visible only on the two tabs named here, and its ribbon page group
        ' follows that visibility. Both are re-evaluated only when EnableButtons runs.
        Select Case xtcMain.SelectedTabPage.Name
            Case Me.xtpWfpNetLogistik.Name, Me.xtpObneZoApplicationService.Name
                Me.bbiAktionPrufen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

            Case Else
                Me.bbiAktionPrufen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        End Select

        Me.rpgSpecialAktionen.Visible = Me.bbiAktionPrufen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        ' rgAppService stays disabled unless the INI key Debug is exactly "1". Nothing in this
        ' class enables it again afterwards.
        If C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) <> "1" Then
            rgAppService.Enabled = False
        End If


    End Sub
    ''' <summary>
    ''' Reloads every control from stored options. Cancel and a finished save also call it to
    ''' discard what was typed. Secrets are decrypted with the same key pair that save uses to
    ''' encrypt them.
    ''' </summary>
    Private Sub RefreshData()

        RefreshObneZoPortalServices()
        RefreshObneZoAppLizenzServices()
        RefreshNetLogistikServices()
        RefreshProxy()
        RefreshSecurityProtocol()
        RefreshXRechnung()

        uctBEVServiceUrl.Value = C_Optionen.GetText("BEV_SERVICE")

        uctAppServiceUrl.Value = C_Optionen.GetText("APP_SERVICE_URL")

        ' The numeric control holds its value as a string. Save converts it back and stores an
        ' empty field as 0.
        ucnObrinoLogDelTage.Value = CStr(C_Optionen.GetNumber("OBRINO_LOG_AUTO_LOSCHEN_TAGE"))

        uctGeoBenutzer.Value = C_Optionen.GetText("GEO_USERNAME")
        uctGeoPasswort.Value = C_Password.PasswordDecryptGet(C_Optionen.GetText("GEO_PASSWORD"), "Wfp", "Wfp_vector")
        uctGeoService.Value = C_Optionen.GetText("GEO_SERVICE")

        uctOAuthTenantID.Value = C_Optionen.GetText("OAUTH_TENANT_ID")
        uctOAuthClientID.Value = C_Optionen.GetText("OAUTH_CLIENT_ID")
        uctOAuthClientSecret.Value = C_Password.PasswordDecryptGet(C_Optionen.GetText("OAUTH_CLIENT_SECRET"), "Wfp", "Wfp_vector")

        uctEUDRUrl.Value = C_Optionen.GetText("EUDR_URL")
        uctEUDRClient.Value = C_Optionen.GetText("EUDR_CLIENT_ID")

    End Sub
    ''' <summary>
    ''' When the INI key ProxyActive is "1", URL, user, password and port come raw from the INI file
    ''' (the password is not decrypted). The checkbox is checked and a warning label names the INI
    ''' file. Otherwise the stored options are used, and the checkbox is checked when PROXY_USE is
    ''' greater than 0.
    ''' </summary>
    Private Sub RefreshProxy()

        ' The label is reset on every refresh, so it hides again once the INI file no longer
        ' activates the proxy.
        Me.lcLoadFromIniFile.ForeColor = DevExpress.Skins.CommonColors.GetCriticalColor(Me.lcLoadFromIniFile.LookAndFeel.ActiveLookAndFeel)
        Me.lcLoadFromIniFile.Text = ""
        Me.lcLoadFromIniFile.Visible = False

        Dim bolProxyActiveIni As Boolean = C_XML.IniXmlConfigKey("ProxyActive", C_SharedData.IniFilePath) = "1"

        Dim strProxyUrl = ""
        Dim strProxyUser = ""
        Dim strProxyPsw = ""
        Dim strProxyPort = ""

        If bolProxyActiveIni Then

            strProxyUrl = C_XML.IniXmlConfigKey("ProxyUrl", C_SharedData.IniFilePath)
            strProxyUser = C_XML.IniXmlConfigKey("ProxyUsername", C_SharedData.IniFilePath)
            strProxyPsw = C_XML.IniXmlConfigKey("ProxyPassword", C_SharedData.IniFilePath)
            strProxyPort = C_XML.IniXmlConfigKey("ProxyPort", C_SharedData.IniFilePath)

            uccProxy.ValueChecked = bolProxyActiveIni

            Dim colString As Collection
            colString = WfpLocCore.C_Loc.LoadColString(0, "3410", "")
            lcLoadFromIniFile.Text = String.Format(colString("3410"), System.IO.Path.GetFileName((C_SharedData.IniFilePath)))


            Me.lcLoadFromIniFile.Visible = True

        Else
            uccProxy.ValueChecked = C_Optionen.GetNumber("PROXY_USE") > 0

            strProxyUrl = C_Optionen.GetText("PROXY_URL")

            strProxyUser = C_Optionen.GetText("PROXY_USERNAME")

            strProxyPsw = C_Password.PasswordDecryptGet(C_Optionen.GetText("PROXY_PASSWORD"), "Wfp", "Wfp_vector")

            strProxyPort = C_Optionen.GetText("PROXY_PORT")

        End If


        ' Values must be set before value-lock, because value lock perform emty value
        uctProxyUrl.Value = strProxyUrl
        uctProxyUser.Value = strProxyUser
        uctProxyPsw.Value = strProxyPsw
        ucnProxyPort.Value = strProxyPort

        ' Called directly so the required flags match the checkbox before the controls are locked.
        uccProxy_ValueChanged()

        ' Locks every proxy control when the INI file drives the proxy. Save checks
        ' uccProxy.ValueLock and then skips writing the proxy options.
        uccProxy.ValueLock = bolProxyActiveIni
        uctProxyUrl.ValueLock = bolProxyActiveIni
        uctProxyUser.ValueLock = bolProxyActiveIni
        uctProxyPsw.ValueLock = bolProxyActiveIni
        ucnProxyPort.ValueLock = bolProxyActiveIni

    End Sub
    ''' <summary>
    ''' The external validation URL always comes from C_XrechValidationServicePeppol and is never
    ''' saved. The two checkboxes are set as opposites: only a stored value of 1 selects external,
    ''' and any other value, including 0, selects the local URL.
    ''' </summary>
    Private Sub RefreshXRechnung()

        uctXrechUrlExtern.Value = (New C_XrechValidationServicePeppol).GetExternalServiceWsdlUrl
        uctXrechUrlLat.Value = C_Optionen.GetText("XRECH_VALID_URL")

        Dim bolXRechExtern = C_Optionen.GetNumber("XRECH_VALID_EXTERN") = 1
        uccXrechExtern.ValueChecked = bolXRechExtern
        uccXrechLat.ValueChecked = Not bolXRechExtern

        uccXrechValid_ValueChanged()

    End Sub
    ''' <summary>
    ''' Lists every SecurityProtocolType member except the zero value. Each item's check state comes
    ''' from the option NET_SECURITY_PROTOKOL_ followed by the member's integer value. Example:
    ''' Tls12 is 3072, so its key is NET_SECURITY_PROTOKOL_3072, and the item is checked only if
    ''' that option equals 1.
    ''' </summary>
    Private Sub RefreshSecurityProtocol()

        Dim allSecurityProtocol As List(Of SecurityProtocolType) = [Enum].GetValues(GetType(SecurityProtocolType)).Cast(Of SecurityProtocolType)().ToList()
        Dim allSecurityProtocolToShow As List(Of SecurityProtocolType) = allSecurityProtocol.Select(Function(p) p).Where(Function(a) a <> 0).ToList()

        Me.lcbSecurityProtocol.Properties.Items.Clear()

        For i = 0 To allSecurityProtocolToShow.Count - 1
            Dim value As Integer = allSecurityProtocolToShow.Item(i)

            Dim ln = (C_Optionen.GetNumber("NET_SECURITY_PROTOKOL_" & value) = 1)

            Dim O = New CheckedListBoxItem(value, allSecurityProtocolToShow.Item(i).ToString(), If(ln, CheckState.Checked, CheckState.Unchecked))
            Me.lcbSecurityProtocol.Properties.Items.Add(O)
        Next

    End Sub

    ''' <summary>
    ''' If the stored endpoint equals the stored manual URL, MANUALL is selected and the URL field
    ''' is editable. Otherwise PRODUKTIV is selected and the current endpoint is shown in the first
    ''' item's caption. When both options are empty they compare equal, so MANUALL is chosen.
    ''' </summary>
    Private Sub RefreshNetLogistikServices()

        Me.EndpointNetLogistik = C_Optionen.GetText("NETLOGISTIK_SERVICE_STRING")
        Dim ServiceManual = C_Optionen.GetText("NETLOGISTIK_SERVICE_MANUALL")

        If EndpointNetLogistik = ServiceManual Then
            Me.rgNLService.EditValue = "MANUALL"
            Me.uctUriAdressNl.ValueLock = False

        Else
            Me.rgNLService.EditValue = "PRODUKTIV"
            Me.uctUriAdressNl.ValueLock = True

            Me.rgNLService.Properties.Items(0).Description = "Produktiv (" & EndpointNetLogistik & ")"

        End If

        ' An empty manual URL leaves the field's current text untouched.
        If ServiceManual <> "" Then Me.uctUriAdressNl.Value = ServiceManual

    End Sub
    Private Sub RefreshObneZoPortalServices()

    End Sub
    ''' <summary>
    ''' The endpoint is matched in this order: containing localhost gives LOCAL, containing the
    ''' fixed address gives SENS, equal to the manual URL gives MANUALL, and anything else gives
    ''' PRODUKTIV. A manual URL pointing at localhost therefore shows as LOCAL. Items(0) is taken as
    ''' the PRODUKTIV entry.
    ''' </summary>
    Private Sub RefreshObneZoAppLizenzServices()

        Me.EndpointApp = C_Optionen.GetText("OBNEZO_APP_SERVICE_STRING")
        Dim ServiceManual = C_Optionen.GetText("OBNEZO_APP_SERVICE_MANUALL")

        If EndpointApp.Contains("localhost") Then
            Me.rgAppService.EditValue = "LOCAL"
            Me.uctUriAdressApp.ValueLock = True

        ElseIf EndpointApp.Contains("203.0.113.38") Then
            Me.rgAppService.EditValue = "SENS"
            Me.uctUriAdressApp.ValueLock = True

        ElseIf EndpointApp = ServiceManual Then
            Me.rgAppService.EditValue = "MANUALL"
            Me.uctUriAdressApp.ValueLock = False

        Else
            Me.rgAppService.EditValue = "PRODUKTIV"
            Me.uctUriAdressApp.ValueLock = True

            Me.rgAppService.Properties.Items(0).Description = "Produktiv (" & EndpointApp & ")"

        End If

        If ServiceManual <> "" Then Me.uctUriAdressApp.Value = ServiceManual

        ' The license web API URL and its use flag are loaded independently of the radio group;
        ' the flag is checked only for a stored value of 1.
        Me.uctLizenzServiceWebApiUri.Value = C_Optionen.GetText("WEB_API_LIZENZ_SERVICE")
        Me.uccLizenzServiceWebApi.ValueChecked = C_Optionen.GetNumber("WEB_API_LIZENZ_SERVICE_USE") = 1

    End Sub

#Region "Events"

    ''' <summary>
    ''' Only the MANUALL choice unlocks the manual URL field. Every fixed endpoint locks it.
    ''' </summary>
    Private Sub rgAppService_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rgAppService.SelectedIndexChanged
        If Me.rgAppService.EditValue <> "MANUALL" Then

            Me.uctUriAdressApp.ValueLock = True

        Else
            Me.uctUriAdressApp.ValueLock = False

        End If

    End Sub
    ''' <summary>
    ''' Same rule as the app service: only MANUALL makes the NetLogistik URL editable.
    ''' </summary>
    Private Sub rgNLService_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rgNLService.SelectedIndexChanged
        If Me.rgNLService.EditValue <> "MANUALL" Then
            Me.uctUriAdressNl.ValueLock = True

        Else
            Me.uctUriAdressNl.ValueLock = False

        End If

    End Sub
    ''' <summary>
    ''' Prompts only in edit mode, which is when Save is enabled. Yes runs the save, and if Save is
    ''' still enabled afterwards (validation stopped it) the close is cancelled. No discards the
    ''' edits through Cancel, and Cancel keeps the form open. The window position is saved only when
    ''' closing goes ahead.
    ''' </summary>
    Private Sub F_A_Internet_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If bbiSpeichern.Enabled Then

            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()

                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If

                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()

                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub

            End Select

        End If

        C_Position.SaveFormDX(Me)

    End Sub
    Private Sub uctProxyUser_ValueChanged() Handles uctProxyUser.ValueChanged

    End Sub
    ''' <summary>
    ''' The proxy URL and port are required only while the proxy checkbox is checked.
    ''' </summary>
    Private Sub uccProxy_ValueChanged() Handles uccProxy.ValueChanged

        uctProxyUrl.ValueRequired = uccProxy.ValueChecked
        ucnProxyPort.ValueRequired = uccProxy.ValueChecked

    End Sub
    ''' <summary>
    ''' Keeps the proxy URL free of surrounding spaces while it is typed.
    ''' </summary>
    Private Sub uctProxyUrl_ValueChanged() Handles uctProxyUrl.ValueChanged
        uctProxyUrl.Value = Trim(uctProxyUrl.Value)

    End Sub
    ''' <summary>
    ''' Switches to edit mode; nothing is reloaded, so the fields keep their current values.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)

    End Sub
    <Obsolete>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Syncs the required flags with the checkbox before they are checked below.
        uccProxy_ValueChanged()

        ' AndAlso stops at the first group that fails, and nothing is written unless every group
        ' passes.
        If _
            LanviVo.C_Layout.RequiredCheckDX("", Me.gcProxy) AndAlso
            LanviVo.C_Layout.RequiredCheckDX("", Me.gcBEVService) AndAlso
            LanviVo.C_Layout.RequiredCheckDX("", Me.gcGeoService) AndAlso
            LanviVo.C_Layout.RequiredCheckDX("", Me.gcAppService) AndAlso
            LanviVo.C_Layout.RequiredCheckDX("", Me.gcObneZoPortalService) AndAlso
            LanviVo.C_Layout.RequiredCheckDX("", Me.gcObneZoService) AndAlso
            LanviVo.C_Layout.RequiredCheckDX("", Me.gcWfpNLService) AndAlso
            LanviVo.C_Layout.RequiredCheckDX("", Me.gcOAuth) AndAlso
            LanviVo.C_Layout.RequiredCheckDX("", Me.gcEudr) AndAlso
            LanviVo.C_Layout.RequiredCheckDX("", Me.gcXRech) Then

            ' Writes 1 or 0 per protocol item under the same key RefreshSecurityProtocol reads,
            ' built from the enum's integer value.
            For i = 0 To Me.lcbSecurityProtocol.Properties.Items.Count - 1
                Dim val As Integer = CInt(Me.lcbSecurityProtocol.Properties.Items(i).Value)
                C_Optionen.SetNumber("NET_SECURITY_PROTOKOL_" & val, If(Me.lcbSecurityProtocol.Properties.Items(i).CheckState = CheckState.Checked, 1, 0))
            Next

            C_Optionen.SetText("BEV_SERVICE", Trim(uctBEVServiceUrl.Value))

            C_Optionen.SetText("APP_SERVICE_URL", Trim(uctAppServiceUrl.Value))

            C_Optionen.SetNumber("OBRINO_LOG_AUTO_LOSCHEN_TAGE", CInt(If(ucnObrinoLogDelTage.Value = "", 0, ucnObrinoLogDelTage.Value)))

            C_Optionen.SetText("EUDR_URL", Trim(uctEUDRUrl.Value))
            C_Optionen.SetText("EUDR_CLIENT_ID", Trim(uctEUDRClient.Value))

            C_Optionen.SetText("XRECH_VALID_URL", Trim(uctXrechUrlLat.Value))
            C_Optionen.SetNumber("XRECH_VALID_EXTERN", If(uccXrechExtern.ValueChecked, 1, 0))

            C_Optionen.SetText("WEB_API_LIZENZ_SERVICE", uctLizenzServiceWebApiUri.Value)
            C_Optionen.SetNumber("WEB_API_LIZENZ_SERVICE_USE", If(uccLizenzServiceWebApi.ValueChecked, 1, 0))

            ' LOCAL, SENS and PRODUKTIV write fixed endpoints, and only MANUALL also updates the
            ' manual key, so an earlier manual URL stays stored. For MANUALL, an empty or badly
            ' formatted URL gets focus and ends the save in edit mode. Options written above this
            ' point are already stored by then.
            Select Case rgAppService.EditValue.ToString()
                Case "LOCAL"
                    C_Optionen.SetText("OBNEZO_APP_SERVICE_STRING", "http://localhost/ObneZoWebService/Service.svc")

                Case "SENS"
                    C_Optionen.SetText("OBNEZO_APP_SERVICE_STRING", "http://203.0.113.38/ObneZoWebService/Service.svc")

                Case "PRODUKTIV"
                    C_Optionen.SetText("OBNEZO_APP_SERVICE_STRING", "http://appservice.example/Service.svc")

                Case "MANUALL"
                    If uctUriAdressApp.Value = "" Then
                        C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Critical, "", "")
                        uctUriAdressApp.Focus()
                        Exit Sub

                    ElseIf CheckHttpFormat(uctUriAdressApp.Value) = False Then
                        uctUriAdressApp.Focus()
                        Exit Sub

                    Else
                        C_Optionen.SetText("OBNEZO_APP_SERVICE_STRING", Trim(uctUriAdressApp.Value))
                        C_Optionen.SetText("OBNEZO_APP_SERVICE_MANUALL", Trim(uctUriAdressApp.Value))

                    End If

            End Select

            ' NetLogistik offers only PRODUKTIV and MANUALL, with the same empty and format checks
            ' as the app service.
            Select Case rgNLService.EditValue.ToString()
                Case "PRODUKTIV"
                    C_Optionen.SetText("NETLOGISTIK_SERVICE_STRING", "https://logistics-service.example/WfpNetservicewcf/Service.svc")

                Case "MANUALL"
                    If uctUriAdressNl.Value = "" Then
                        C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Critical, "", "")
                        uctUriAdressNl.Focus()
                        Exit Sub

                    ElseIf CheckHttpFormat(uctUriAdressNl.Value) = False Then
                        uctUriAdressNl.Focus()
                        Exit Sub

                    Else
                        C_Optionen.SetText("NETLOGISTIK_SERVICE_STRING", Trim(uctUriAdressNl.Value))
                        C_Optionen.SetText("NETLOGISTIK_SERVICE_MANUALL", Trim(uctUriAdressNl.Value))

                    End If

            End Select

            C_Optionen.SetText("GEO_USERNAME", uctGeoBenutzer.Value)
            ' Geo, proxy and OAuth secrets are stored encrypted with the key pair RefreshData uses
            ' to decrypt them.
            C_Optionen.SetText("GEO_PASSWORD", C_Password.PasswordEncryptSet(uctGeoPasswort.Value, "Wfp", "Wfp_vector"))
            C_Optionen.SetText("GEO_SERVICE", Trim(uctGeoService.Value))

            ' Proxy
            If Me.uccProxy.ValueLock = False Then
                ' Proxy options are written only when the INI file is not overriding them.
                C_Optionen.SetNumber("PROXY_USE", If(uccProxy.ValueChecked, 1, 0))

                C_Optionen.SetText("PROXY_URL", Trim(uctProxyUrl.Value))
                C_Optionen.SetText("PROXY_USERNAME", uctProxyUser.Value)
                C_Optionen.SetText("PROXY_PASSWORD", C_Password.PasswordEncryptSet(uctProxyPsw.Value, "Wfp", "Wfp_vector"))
                C_Optionen.SetText("PROXY_PORT", ucnProxyPort.Value)

            End If

            C_Optionen.SetText("OAUTH_TENANT_ID", uctOAuthTenantID.Value)
            C_Optionen.SetText("OAUTH_CLIENT_ID", uctOAuthClientID.Value)
            C_Optionen.SetText("OAUTH_CLIENT_SECRET", C_Password.PasswordEncryptSet(uctOAuthClientSecret.Value, "Wfp", "Wfp_vector"))

            ' hinzufügen der Proxy-Defaults
            If Me.uccProxy.ValueChecked Then
                ' If applying the proxy fails, the form returns to view mode and reloads, and the
                ' security protocols are not applied. The options written above stay stored.
                If C_WebService.SetProxy() = False Then
                    Me.EnableButtons(True)
                    Me.RefreshData()

                    Exit Sub

                End If

            Else
                ' With the proxy unchecked, any active proxy is removed.
                C_WebService.RemoveProxy()

            End If

            ' Applied after the protocol options above have been stored.
            C_WebService.SetNetSecurityProtocol()

            ' Back to view mode, then a reload so the controls show what was stored, including the
            ' fixed endpoint captions.
            EnableButtons(True)
            RefreshData()

        End If

    End Sub
    ''' <summary>
    ''' Discards the edits by reloading every control from the stored options.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)
        RefreshData()

    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()

    End Sub

#End Region

#End Region

End Class
