// Shared by the stand-in servers in stubs/ (the AI endpoint, the logistics service, the web API, the cadastral service):
// the port on 127.0.0.1 (the one given, else a free one), the serving thread of an HttpListener, and the console start
// that takes a port, prints the address and serves until the process is stopped.
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

internal static class LocalHost
{
    /// <summary>The port given, or a free one on 127.0.0.1 when it is 0.</summary>
    public static int Port(int port)
    {
        if (port != 0) return port;
        var probe = new TcpListener(IPAddress.Loopback, 0);
        probe.Start();
        port = ((IPEndPoint)probe.LocalEndpoint).Port;
        probe.Stop();
        return port;
    }

    /// <summary>The port of the command line's first argument, else 0 (a free one).</summary>
    public static int PortArgument(string[] args)
    {
        return args.Length > 0 ? int.Parse(args[0]) : 0;
    }

    /// <summary>Starts the listener on url and answers each request on a background thread; an answer that throws gets 500.</summary>
    public static void Serve(HttpListener listener, string url, Action<HttpListenerContext> answer)
    {
        listener.Prefixes.Add(url);
        listener.Start();
        new Thread(() =>
        {
            while (listener.IsListening)
            {
                HttpListenerContext ctx;
                try { ctx = listener.GetContext(); }
                catch (Exception) { return; }
                new Thread(() =>
                {
                    try { answer(ctx); }
                    catch (Exception ex)
                    {
                        try { Write(ctx.Response, 500, "text/plain; charset=utf-8", ex.Message); } catch (Exception) { }
                    }
                }) { IsBackground = true }.Start();
            }
        }) { IsBackground = true, Name = url }.Start();
    }

    public static string Body(HttpListenerRequest request)
    {
        using (var r = new StreamReader(request.InputStream, Encoding.UTF8)) return r.ReadToEnd();
    }

    /// <summary>Answers and closes the connection: the listener drops a kept-alive connection after 15 idle seconds, and Mono's
    /// client, reusing one dropped that way, waits for an answer that never comes.</summary>
    public static void Write(HttpListenerResponse response, int status, string contentType, string text)
    {
        byte[] bytes = Encoding.UTF8.GetBytes(text);
        response.StatusCode = status;
        response.KeepAlive = false;
        response.ContentType = contentType;
        response.ContentLength64 = bytes.Length;
        response.OutputStream.Write(bytes, 0, bytes.Length);
        response.OutputStream.Close();
    }

    /// <summary>The console start: prints the address to point the program's setting at, then serves until stopped.</summary>
    public static void RunUntilStopped(string url)
    {
        Console.WriteLine(url);
        Console.Out.Flush();
        Thread.Sleep(Timeout.Infinite);
    }
}
