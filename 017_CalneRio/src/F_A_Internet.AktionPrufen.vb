Imports System.ServiceModel
Imports LanviVo
Imports CyvaTra

Partial Public Class F_A_Internet
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents xtpWfpNetLogistik As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcWfpNLService As DevExpress.XtraEditors.GroupControl

    Private Sub bbiAktionPrufen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAktionPrufen.ItemClick
        ' Chooses the branch by the selected page's name; any other tab does nothing.
        Select Case DirectCast(xtcMain.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name
            Case xtpWfpNetLogistik.Name
                Dim uctServiceLink As String = ""
                Dim rgValue As String = rgNLService.EditValue.ToString

                'Manuell
                Select Case rgValue
                    ' Any radio value not matched here leaves the link empty, which the check
                    ' below reports.
                    Case "PRODUKTIV" : uctServiceLink = "https://logistics.service.example/WfpNetservicewcf/Service.svc"
                    Case "MANUALL" : uctServiceLink = uctUriAdressNl.Value
                End Select

                If uctServiceLink = "" Then
                    C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Critical, "", "")
                    uctUriAdressNl.Focus() : Exit Sub
                Else
                    ' CheckHttpFormat shows its own error message, so only the focus is moved
                    ' here.
                    If Not CheckHttpFormat(uctServiceLink) Then
                        uctUriAdressNl.Focus() : Exit Sub
                    End If
                End If

                'Proxy settings
                If uccProxy.ValueChecked Then
                    ' If a required proxy field in the group is empty, the test stops without
                    ' contacting the service.
                    If LanviVo.C_Layout.RequiredCheckDX("", gcProxy) Then
                        ' An empty port field is passed as 0.
                        C_WebService.SetProxy(uctProxyUrl.Value, CInt(If(ucnProxyPort.Value = "", 0, ucnProxyPort.Value)), uctProxyUser.Value, uctProxyPsw.Value)
                    Else
                        Exit Sub
                    End If
                Else
                    ' Without a custom proxy, the process-wide default proxy is replaced by the
                    ' system proxy before the service is created.
                    System.Net.WebRequest.DefaultWebProxy = System.Net.WebRequest.GetSystemWebProxy ' Initialisieren des wfp netservices NLServices
                End If

                Dim NlService As New C_NetLogistik(Me, uctServiceLink)
                ' The test request is sent only when the connection check returns True; otherwise
                ' nothing further is shown here.
                If NlService.ValidConnection(False) Then
                    Dim ncService = NlService.GetNLService()

                    If ncService IsNot Nothing Then
                        Dim re = ncService.GetData(New WfpNetServiceWCF.GetDataRequest(5))
                        ' Success requires exactly this echo for input 5; any other answer shows
                        ' no message.
                        If re.GetDataResult = "You entered: 5" Then C_MssgBox.Meldung("IN-WS-01", ucMssgBoxTyp.Information, "", "")
                    End If
                End If
            Case xtpObneZoApplicationService.Name
                Dim uctServiceLink As String = ""
                Dim rgValue As String = rgAppService.EditValue.ToString

                Select Case rgValue
                    ' Only these four choices yield a link; other values leave it empty.
                    Case "LOCAL" : uctServiceLink = "http://localhost/ObneZoWebService/Service.svc"
                    Case "SENS" : uctServiceLink = "http://203.0.113.38/ObneZoWebService/Service.svc"
                    Case "PRODUKTIV" : uctServiceLink = "http://appservices.service.example/Service.svc"
                    Case "MANUALL" : uctServiceLink = uctUriAdressApp.Value
                End Select

                If uctServiceLink = "" Then
                    C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Critical, "", "")
                    uctUriAdressApp.Focus() : Exit Sub
                Else
                    If Not CheckHttpFormat(uctServiceLink) Then
                        uctUriAdressApp.Focus() : Exit Sub
                    End If
                End If

                ' Unlike the logistics branch, proxy setup and the call are inside Try, so any
                ' failure is reported as FE-WS-01.
                Try
                    'Proxy settings
                    If uccProxy.ValueChecked Then
                        If LanviVo.C_Layout.RequiredCheckDX("", gcProxy) Then
                            C_WebService.SetProxy(uctProxyUrl.Value, CInt(If(ucnProxyPort.Value = "", 0, ucnProxyPort.Value)), uctProxyUser.Value, uctProxyPsw.Value)
                        Else
                            Exit Sub
                        End If
                    Else
                        System.Net.WebRequest.DefaultWebProxy = System.Net.WebRequest.GetSystemWebProxy ' Initialisieren des wfp netservices NetServices
                    End If

                    ' A string with a valid prefix can still fail to parse as a Uri; that
                    ' exception is caught below.
                    Dim naddress As New System.Uri(uctServiceLink)
                    Dim nendPoint As New System.ServiceModel.EndpointAddress(naddress)

                    ' Uses the named binding configuration but overrides its address with the
                    ' chosen endpoint.
                    Dim ncService As New ObneZoLicenceService.ServiceClient(ObneZoLicenceService.ServiceClient.EndpointConfiguration.BasicHttpBinding_IService2, nendPoint)
                    Dim re = ncService.GetData(New ObneZoLicenceService.GetDataRequest(5))
                    If re.GetDataResult = "You entered: 5" Then C_MssgBox.Meldung("IN-WS-01", ucMssgBoxTyp.Information, "", "")

                Catch ex As Exception
                    ' With the Debug key set to "1" the full exception text, including the stack
                    ' trace, is shown; otherwise only its message. The link and text are embedded
                    ' in braces after the message key.
                    If C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1" Then
                        C_MssgBox.Meldung("FE-WS-01{" & uctServiceLink & "}{" & vbCrLf & ex.ToString & "}", ucMssgBoxTyp.Critical, "", "")
                    Else
                        C_MssgBox.Meldung("FE-WS-01{" & uctServiceLink & "}{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                    End If
                End Try
        End Select
    End Sub

    Private Sub xtcMain_Click(sender As Object, e As EventArgs) Handles xtcMain.Click
        ' Passes the inverse of the save button's current enabled state.
        EnableButtons(Not bbiSpeichern.Enabled)
    End Sub

    Private Sub uccXrechValid_ValueChanged() Handles uccXrechLat.ValueChanged, uccXrechExtern.ValueChanged
        ' Runs when either checkbox changes; the URL field is required only while the first
        ' checkbox is checked.
        uctXrechUrlLat.ValueRequired = uccXrechLat.ValueChecked
    End Sub

    Private Function CheckHttpFormat(uctUrlValue As String) As Boolean
        If Strings.Left(uctUrlValue, 7) = "http://" Then Return True
        If Strings.Left(uctUrlValue, 8) = "https://" Then Return True
        C_MssgBox.Meldung("FE-GL-21", ucMssgBoxTyp.Critical, "", "")
        Return False
    End Function

End Class
