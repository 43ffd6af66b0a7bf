' Calls a SOAP service through WCF clients, either a hand-declared channel contract or the
' generated ServiceClient, and reads geo XML from stored procedures. Most functions assign the
' shared ServiceUrl field and then call GetService, which derives the binding's security mode from
' that URL's scheme, so the assignment must come first. The service functions build requests from
' fixed credentials and XML loaded from local files. They close the client on success. On an
' exception they abort it and return False, and most of them also show an FE-WS-07 message. The
' two database functions only confirm that the procedure's first cell parses as XML.
Imports System.IO
Imports System.ServiceModel
Imports System.Xml
Imports System.Xml.Linq
Imports DevExpress.XtraRichEdit.Import.Html
Imports System.Net.Http
Imports LanviVo
Imports CyvaTra

Public Class C_BraleRel


    ''' <summary>
    ''' Instance state read by GetService at call time. Functions that don't assign it, such as
    ''' CheckServiceTest and ObrinoGeoTest, use whatever the last assignment on this instance left.
    ''' </summary>
    Dim ServiceUrl = "http://203.0.113.10:35795/BRALERELCORE/Service.svc"
    <ServiceContract(Namespace:="http://tempuri.org/", ConfigurationName:="BraleRel.IService")> _
    Public Interface IMyServiceDev
        <OperationContract> _
        Function ExistingMethod(ByVal id As Integer) As String
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/getLogistikDocument", ReplyAction:="http://tempuri.org/IService/getLogistikDocumentResponse")> _
        Function getLogistikDocument(ByVal userName As String, ByVal password As String, ByVal appVersion As String, ByVal deviceID As String, ByVal jalveviaTyp As String, ByVal jalveviaGuid As String, ByVal documentGuid As String) As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/getGallebexApiKey", ReplyAction:="http://tempuri.org/IService/getGallebexApiKeyResponse")> _
        Function getGallebexApiKey(ByVal userName As String, ByVal password As String, ByVal appVersion As String, ByVal deviceID As String) As String

    End Interface

    '-------------------------------------

    Public Function DemoDevServiceCall() As Boolean

        ' This binding keeps BasicHttpBinding's defaults for security and timeouts, unlike the
        ' configured binding from GetService.
        Dim myBinding As New BasicHttpBinding()
        myBinding.MaxReceivedMessageSize = 10000000 ' 10 MB
        Dim userName As String = "user@example.com"
        Dim password As String = "<PASSWORD>"
        Dim appVersion As String = "AppTest2"

        Dim endpointUrl As String = "http://localhost:5023/Service.svc"
        Dim myEndpointAddress As New EndpointAddress(endpointUrl)
        ' Die Factory-Klasse verwenden, um den Channel zu erstellen
        Using factory As New ChannelFactory(Of IMyServiceDev)(myBinding, myEndpointAddress)
            ' The channel also implements IClientChannel. The cast on the next line exposes Close
            ' and Abort, which the contract interface lacks.
            Dim client As IMyServiceDev = factory.CreateChannel()
            Dim proxy As IClientChannel = client

            Try
                Dim result As String = client.getGallebexApiKey(userName, password, appVersion, "1.1.1.1")
                proxy.Close()
                ' A null or empty key yields False. Only a non-empty string counts as success.
                Return Not String.IsNullOrEmpty(result)
            Catch ex As FaultException
                ' A faulted channel cannot close cleanly, so it is aborted. The exception is
                ' rethrown to the caller rather than turned into False as elsewhere. Exception
                ' types not caught here skip Abort and reach the Using block's disposal.
                proxy.Abort()
                Throw
            Catch ex As CommunicationException
                proxy.Abort()
                Throw
            Catch ex As TimeoutException
                proxy.Abort()
                Throw
            End Try
        End Using
    End Function

    Public Function UploadGPX() As Boolean

        ServiceUrl = "https://testservice.example/TESTSERVICE/Service.svc"
        ' This overrides the previous assignment, so GetService reads only this value.
        ServiceUrl = "http://localhost:5023/Service.svc"
        ' GetService returns Nothing when the client cannot be built. The call inside the Try then
        ' throws NullReferenceException, and the IsNot Nothing guard skips Abort.
        Dim myService = GetService()
        Dim userName As String = "user@example.com"
        Dim password As String = "<PASSWORD>"
        Dim appVersion As String = "AppTest2"
        Dim deviceID As String = "BRIRIVO"

        ' The load runs outside the Try, so a missing or malformed file throws to the caller
        ' instead of producing the FE-WS-07 message.
        Dim xmla As String = XDocument.Load("C:\Users\testuser\Downloads\Geo_Tracking_GPX_1.gpx").ToString
        Try
            ' Arguments are positional: user, password, device, version, then the GPX text.
            Dim results As BraleRel.GpxUploadDataResponse = myService.GpxUploadData(New BraleRel.GpxUploadDataRequest(userName, password, deviceID, appVersion, xmla))
            myService.Close()
        Catch ex As Exception
            If myService IsNot Nothing Then myService.Abort()
            ' ex.ToString puts the stack trace inside the braces after the message code.
            C_MssgBox.Meldung("FE-WS-07{" & ex.ToString & "}", ucMssgBoxTyp.error, "", "")
            Return False
        End Try
        Return True



    End Function
    Public Function MRNG_Test() As Boolean

        ServiceUrl = "https://testservice.example/TESTSERVICE/Service.svc"
        ServiceUrl = "http://localhost:5023/Service.svc"
        Dim myService = GetService()
        Dim userName As String = "testuser"
        Dim password As String = "<PASSWORD>"

        Try
            ' Both posts share one client. If the first throws, the second is never sent. The file
            ' loads sit inside the Try, so a missing file is reported like a service failure.
            myService.getMRNGHabDel(New BraleRel.getMRNGHabDelRequest(userName, password, XDocument.Load("C:\Users\testuser\Downloads\example_MRNG_HAB_DEL.xml").ToString))
            myService.postMRNGPolterPicture(New BraleRel.postMRNGPolterPictureRequest(userName, password, XDocument.Load("C:\Users\testuser\Downloads\example_MRNG_POLTER_PICTURE.xml").ToString))
            myService.Close()
        Catch ex As Exception
            If myService IsNot Nothing Then myService.Abort()
            C_MssgBox.Meldung("FE-WS-07{" & ex.ToString & "}", ucMssgBoxTyp.error, "", "")
            Return False
        End Try
        Return True



    End Function

    ''' <summary>
    ''' Without an As clause the function returns Object holding a boxed True or False.
    ''' </summary>
    Public Function GetConfig()
        ' After this runs, later GetService calls from functions that don't set the field target
        ' this endpoint too.
        ServiceUrl = "http://203.0.113.10:35795/BraleRelCore/Service.svc"
        Dim myService = GetService()

        Dim userName As String = "user@example.com"
        Dim password As String = "<PASSWORD>"
        Dim appVersion As String = "AppTester"
        Dim deviceID As String = "1.2.3.4"
        Try
            Dim request As BraleRel.getConfigRequest = New BraleRel.getConfigRequest(userName, password, deviceID, appVersion)

            Dim result As BraleRel.getConfigResponse = Nothing
            ' Success is judged only by the absence of an exception. The response content is not
            ' inspected.
            result = myService.getConfig(request)
            myService.Close()
        Catch ex As Exception
            If myService IsNot Nothing Then myService.Abort()
            C_MssgBox.Meldung("FE-WS-07{" & ex.ToString & "}", ucMssgBoxTyp.error, "", "")
            Return False
        End Try
        Return True

    End Function
    Public Function CheckServiceTest()

        ' Declared before the Try so the Catch can test it. Failures here return False without
        ' showing any message.
        Dim myService As BraleRel.ServiceClient = Nothing
        Try
            ' This call uses the current ServiceUrl unchanged.
            myService = GetService()
            Dim request As BraleRel.CheckServiceRequest = New BraleRel.CheckServiceRequest()
            Dim result As BraleRel.CheckServiceResponse = myService.CheckService(request)
            myService.Close()
            Return True
        Catch ex As Exception
            If myService IsNot Nothing Then myService.Abort()
            Return False
        End Try

    End Function



    Public Function GetVertrag()
        ServiceUrl = "https://testservice.example/TESTSERVICE/Service.svc"
        ServiceUrl = "http://localhost:5023/Service.svc"
        Dim myService = GetService()
        Dim userName As String = "user@example.com"
        Dim password As String = "<PASSWORD>"
        Dim appVersion As String = "AppTest"
        Dim deviceID As String = "1.2.3.4"
        Try
            Dim result As BraleRel.getVertragResponse = myService.getVertrag(New BraleRel.getVertragRequest(userName, password, deviceID, appVersion))
            Dim content As String = ""
            content = result.getVertragResult
            ' Parse throws on an empty or malformed result, which leads to the abort path. The
            ' HHmmss part turns 14:25:30 into 142530, so two runs in the same second write the
            ' same file.
            XDocument.Parse(content).Save($"C:\Users\testuser\Downloads\JALVEVIA_VERTRAGE_{Now.ToString("yyMMdd_HHmmss")}.xml")
            ' The posted XML comes from a fixed test file, not from the response just fetched.
            content = XDocument.Load("C:\Users\testuser\Downloads\JALVEVIA_VERTRAGE_TEST.xml").ToString
            ' postVertragRequest takes the content before appVersion, while getVertragRequest ends
            ' with appVersion.
            myService.postVertrag(New BraleRel.postVertragRequest(userName, password, deviceID, content, appVersion))
            myService.Close()
        Catch ex As Exception
            If myService IsNot Nothing Then myService.Abort()
            C_MssgBox.Meldung("FE-WS-07{" & ex.ToString & "}", ucMssgBoxTyp.error, "", "")
            Return False
        End Try
        Return True

    End Function

    Public Function GetLieferschein()


        Dim userName As String = "user@example.com"
        Dim password As String = "<PASSWORD>"
        Dim appVersion As String = "AppTest"
        Dim deviceID As String = "1.2.3.4"

        ServiceUrl = "http://localhost:5023/Service.svc"
        Dim myService = GetService()

        Try
            Dim content As String = ""
            content = XDocument.Load("C:\Users\testuser\Downloads\TO_2022-08-0001_20260727_135143.xml").ToString
            ' The transport order is posted before the delivery note. If the first call fails, the
            ' second is never sent.
            myService.postTransportAuftrag(New BraleRel.postTransportAuftragRequest(userName, password, deviceID, content, appVersion))
            Dim contents As String = ""
            contents = XDocument.Load("C:\Users\testuser\Downloads\postData_11123__20260114_204845_2427_adf39611-7(1).xml").ToString
            myService.postLieferschein(New BraleRel.postLieferscheinRequest(userName, password, deviceID, contents, appVersion))
            myService.Close()
        Catch ex As Exception
            If myService IsNot Nothing Then myService.Abort()
            C_MssgBox.Meldung("FE-WS-07{" & ex.ToString & "}", ucMssgBoxTyp.error, "", "")
            Return False
        End Try
        Return True

    End Function

    Public Function ObrinoGeoTest() As Boolean
        ' These shared IDs stay set after the test. ObrinoGeoGetConfig and ObrinoGeoGetData read
        ' ID_ACL from the same place.
        C_SharedData.ID_User = 36
        C_SharedData.ID_ACL = 3

        Dim myService = GetService()
        Dim userName As String = "testuser"
        Dim password As String = "<PASSWORD>"
        Dim deviceID As String = "1.2.3.4"
        ' Minute precision means two runs in the same minute target one file, and the later run
        ' overwrites it.
        Dim filename = Path.Combine(C_SharedData.PathPrintTemp, "FMPGEO_" & Now.ToString("yyMMdd_HHmm") & ".xml")
        Try
            Dim configReponse As BraleRel.getOBRINOConfigGeoObjectResponse = myService.getOBRINOConfigGeoObject(New BraleRel.getOBRINOConfigGeoObjectRequest(userName, password, deviceID))
            Dim configContent As String = ""
            configContent = configReponse.getOBRINOConfigGeoObjectResult

            Dim getGeoResponse As BraleRel.getOBRINOGeoObjectResponse = myService.getOBRINOGeoObject(New BraleRel.getOBRINOGeoObjectRequest(userName, password, deviceID))
            Dim getGeoContent As String = ""
            getGeoContent = getGeoResponse.getOBRINOGeoObjectResult
            ' The fetched XML is saved and then reloaded for the post, so the post sends the
            ' re-serialised file. If the save fails, nothing is posted.
            XDocument.Parse(getGeoContent).Save(filename)

            Dim postGeoResponse As BraleRel.postOBRINOGeoObjectResponse = myService.postOBRINOGeoObject(New BraleRel.postOBRINOGeoObjectRequest(userName, password, deviceID, XDocument.Load(filename).ToString))
            Dim postGeoContent As String = postGeoResponse.postOBRINOGeoObjectResult
            myService.Close()

        Catch ex As Exception
            If myService IsNot Nothing Then myService.Abort()
            C_MssgBox.Meldung("FE-WS-07{" & ex.ToString & "}", ucMssgBoxTyp.error, "", "")
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' True means the procedure returned XML that parses. The content itself stays local to this
    ''' function.
    ''' </summary>
    Public Function ObrinoGeoGetConfig(IdUsers As Integer) As Boolean

        Dim content As String = ""
        Try
            Dim Proz As String = "cust_wfp_OBRINO_GEO_OBJECT_CONFIG_CREATE"
            Dim par() As Microsoft.Data.SqlClient.SqlParameter = {DorlaVex.C_Data.ParBindInt32("pID_USERS", IdUsers), DorlaVex.C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
            Dim myTab As DataTable = DorlaVex.C_Data.Table(Proz, par)
            ' This guard avoids index errors on an empty result. With zero rows, content stays "",
            ' XDocument.Parse rejects it, and the function returns False.
            If myTab.Rows.Count > 0 AndAlso myTab.Columns.Count > 0 Then
                content = myTab.Rows(0).Item(0).ToString
            End If
            myTab = Nothing
        Catch ex As Exception
            Return False
        End Try


        Try
            content = System.Xml.Linq.XDocument.Parse(content).ToString
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Public Function ObrinoGeoGetData(IdUsers As Integer) As Boolean

        Dim content As String = ""
        Try
            Dim Proz As String = "cust_wfp_OBRINO_GEO_OBJECT_SEL"
            Dim par() As Microsoft.Data.SqlClient.SqlParameter = {DorlaVex.C_Data.ParBindInt32("pID_USERS", IdUsers), DorlaVex.C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
            Dim myTab As DataTable = DorlaVex.C_Data.Table(Proz, par)
            If myTab.Rows.Count > 0 AndAlso myTab.Columns.Count > 0 Then
                content = myTab.Rows(0).Item(0).ToString
            End If
            myTab = Nothing
        Catch ex As Exception
            Return False
        End Try
        Try
            Dim myTempDoc As XDocument = XDocument.Parse(content)
            content = myTempDoc.ToString
            ' If the target folder is missing, Save throws and the function returns False even
            ' when the XML is valid.
            myTempDoc.Save("D:\0\TempDoc\geoExample.xml")
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    Public Function GetService() As BraleRel.ServiceClient

        ' New Uri sits outside the Try, so a malformed or relative ServiceUrl throws
        ' UriFormatException to the caller. Only CheckServiceTest calls GetService inside its own
        ' Try.
        Dim serviceUri = New Uri(ServiceUrl)

        Dim endpoint = New EndpointAddress(serviceUri)
        Dim bind = New BasicHttpBinding()

        ' HTTPS gets transport security with no client credential. Any other scheme gets no
        ' security.
        If serviceUri.Scheme = Uri.UriSchemeHttps Then
            bind.Security.Mode = BasicHttpSecurityMode.Transport
            bind.Security.Transport.ClientCredentialType = HttpClientCredentialType.None
        Else
            bind.Security.Mode = BasicHttpSecurityMode.None
        End If

        ' The TimeSpan is 0 h 30 min 0 s, applied to all four timeouts.
        Dim tos = New TimeSpan(0, 30, 0)
        bind.OpenTimeout = tos
        bind.CloseTimeout = tos
        bind.SendTimeout = tos
        bind.ReceiveTimeout = tos

        bind.MaxBufferPoolSize = Int32.MaxValue
        ' In buffered transfer mode WCF requires MaxBufferSize to equal MaxReceivedMessageSize, so
        ' both are set to Int32.MaxValue.
        bind.MaxBufferSize = Int32.MaxValue
        bind.MaxReceivedMessageSize = Int32.MaxValue

        Dim quotas = bind.ReaderQuotas
        ' Responses nested deeper than 32 elements fail when read, despite the unlimited string
        ' and array quotas.
        quotas.MaxDepth = 32
        quotas.MaxStringContentLength = Int32.MaxValue
        quotas.MaxArrayLength = Int32.MaxValue

        ' Only client construction is guarded. A Debug key of "1" shows the full exception, any
        ' other value shows just its message, and the caller receives Nothing.
        Try
            Return New BraleRel.ServiceClient(bind, endpoint)
        Catch ex As Exception
            If C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1" Then
                C_MssgBox.Meldung("FE-WS-01{" & ServiceUrl & "}{" & vbNewLine & ex.ToString & "}", ucMssgBoxTyp.error, "", "")
            Else
                C_MssgBox.Meldung("FE-WS-01{" & ServiceUrl & "}{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.error, "", "")
            End If
            Return Nothing
        End Try

    End Function
End Class
