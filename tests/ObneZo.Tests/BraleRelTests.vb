Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text
Imports CalneRio
Imports LanviVo
Imports Xunit

''' <summary>
''' 017's clients of the service contracts in 004_BraleRel, against a small HTTP host on this machine
''' (localhost; port from OBNEZO_TEST_SERVICE_PORT, else a free one).
''' </summary>
Public Class BraleRelTests

    Friend Shared Function ServicePort() As Integer
        Dim setting As String = Environment.GetEnvironmentVariable("OBNEZO_TEST_SERVICE_PORT")
        If Not String.IsNullOrEmpty(setting) Then Return CInt(setting)
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    <Fact>
    Public Sub NetLogistik_GetWebFirma_SendsTheLogin_AndListsTheFirmsOfTheAnswer()
        Dim port As Integer = ServicePort()
        Dim url As String = "http://localhost:" & port & "/WfpNetService/"
        Dim action As String = Nothing, body As String = Nothing
        Dim answer As String = "<R><WEBFIRMA><ID>7</ID><KURZ>Forst Nord</KURZ></WEBFIRMA><WEBFIRMA><ID>12</ID></WEBFIRMA></R>"
        C_SharedData.WindowsTempPath = Path.GetTempPath()
        Using host As New HttpListener()
            host.Prefixes.Add(url)
            host.Start()
            Dim served = host.GetContextAsync().ContinueWith(
                Sub(t)
                    Dim ctx As HttpListenerContext = t.Result
                    action = ctx.Request.Headers("SOAPAction")
                    Using r As New StreamReader(ctx.Request.InputStream)
                        body = r.ReadToEnd()
                    End Using
                    Dim reply As Byte() = Encoding.UTF8.GetBytes(
                        "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body>" &
                        "<GetWebFirmaResponse xmlns=""http://tempuri.org/""><GetWebFirmaResult>" & SecurityElement.Escape(answer) &
                        "</GetWebFirmaResult></GetWebFirmaResponse></s:Body></s:Envelope>")
                    ctx.Response.ContentType = "text/xml; charset=utf-8"
                    ctx.Response.OutputStream.Write(reply, 0, reply.Length)
                    ctx.Response.Close()
                End Sub)

            Dim firms As DataTable = New C_NetLogistik(Nothing, url).GetWebFirma("forst", "geheim")

            served.Wait(10000)
            Assert.Equal("""http://tempuri.org/IService/GetWebFirma""", action)
            Dim request As XElement = XDocument.Parse(body).Descendants(XName.Get("GetWebFirma", "http://tempuri.org/")).Single()
            Assert.Equal({"forst", "geheim"}, request.Elements().Select(Function(e) e.Value).ToArray())
            Assert.Equal(2, firms.Rows.Count)
            Assert.Equal(7, firms.Rows(0)("ID"))
            Assert.Equal("Forst Nord", firms.Rows(0)("LANG"))
            Assert.Equal(12, firms.Rows(1)("ID"))
            Assert.Equal("", firms.Rows(1)("LANG"))
        End Using
    End Sub

End Class
