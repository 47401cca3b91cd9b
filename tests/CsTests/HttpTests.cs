/*
 * Drives the HTTP class against a one-shot HttpListener on a free loopback port. Each test starts
 * the listener before the call, then awaits it to compare what arrived with the return value, the
 * ref status and raw log, and the response header list. The last test uses a port with no
 * listener.
 */
using System;
using System.Collections;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using EPOXMLProtocolModuleSSL;
using Xunit;

public class HttpTests
{
    /// <summary>
    /// Binding to port 0 lets the system pick an unused port, which is read back and released for
    /// the test server.
    /// </summary>
    static int FreePort()
    {
        TcpListener l = new TcpListener(IPAddress.Loopback, 0); l.Start();
        int port = ((IPEndPoint)l.LocalEndpoint).Port; l.Stop(); return port;
    }

    // Answers one request on 127.0.0.1 with status and body; gives back the request and its body bytes.
    static Task<Tuple<HttpListenerRequest, byte[]>> Serve(int port, int status, string body)
    {
        HttpListener listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
        listener.Start();
        // The listener is already started when Serve returns; only the single GetContext runs on a
        // pool thread, and the listener closes after one answer.
        return Task.Run(() =>
        {
            HttpListenerContext c = listener.GetContext();
            MemoryStream mem = new MemoryStream(); c.Request.InputStream.CopyTo(mem);
            c.Response.StatusCode = status; c.Response.ContentType = "text/xml; charset=utf-8";
            c.Response.AddHeader("X-Test", "yes");
            byte[] b = Encoding.UTF8.GetBytes(body);
            if (c.Request.HttpMethod != "HEAD") c.Response.OutputStream.Write(b, 0, b.Length);
            c.Response.Close(); listener.Close();
            return Tuple.Create(c.Request, mem.ToArray());
        });
    }

    /// <summary>
    /// Turns alternating name and value arguments into HTTPheaders rows, so Headers("A", "1") gives
    /// one row.
    /// </summary>
    static ArrayList Headers(params string[] nv)
    {
        ArrayList a = new ArrayList();
        for (int i = 0; i < nv.Length; i += 2) a.Add(new HTTPheaders { Name = nv[i], Value = nv[i + 1] });
        return a;
    }

    [Fact]
    public async Task PostSendsBodyHeadersAndAuthAndReturnsResponse()
    {
        int port = FreePort();
        var server = Serve(port, 200, "<r>ü</r>");
        ArrayList resp = new ArrayList(); bool ok = false; string raw = ""; int status = 0;
        // The URL has no scheme, and METHOD, ContentType, ContentLength and an empty row ride in
        // the header list; the asserts expect ContentType to become Content-Type, none of those
        // rows to go out under their own names, and the stated length of 3 not to cut the body.
        string body = new HTTP().SendData("127.0.0.1:" + port + "/svc?x=1", "u", "p", 5000, resp, "POST",
            Headers("METHOD", "POST", "ContentType", "text/xml", "ContentLength", "3", "SOAPAction", "urn:do", "", ""),
            "<a>é</a>", ref ok, null, true, false, "", "", "", ref raw, ref status);
        var req = await server;
        Assert.Equal("<r>ü</r>", body);
        Assert.True(ok); Assert.Equal(200, status);
        // Bytes are compared, so é must be sent UTF-8 encoded.
        Assert.Equal(Encoding.UTF8.GetBytes("<a>é</a>"), req.Item2);
        Assert.Equal("/svc?x=1", req.Item1.RawUrl);
        Assert.Equal("text/xml", req.Item1.ContentType);
        Assert.Equal("urn:do", req.Item1.Headers["SOAPAction"]);
        Assert.Equal("Basic dTpw", req.Item1.Headers["Authorization"]);
        Assert.Null(req.Item1.Headers["METHOD"]); Assert.Null(req.Item1.Headers["ContentType"]);
        Assert.Contains(resp.Cast<HTTPheaders>(), h => h.Name == "X-Test" && h.Value == "yes");
        Assert.Contains("POST /svc?x=1 HTTP/1.1", raw); Assert.Contains("200", raw);
    }

    [Fact]
    public async Task SoapFaultBodyComesBackWithStatus500()
    {
        int port = FreePort();
        var server = Serve(port, 500, "<Envelope><Body><Fault>bad</Fault></Body></Envelope>");
        ArrayList resp = new ArrayList(); bool ok = false; string raw = ""; int status = 0;
        // With status 500 the fault XML must still be the return value, and the status line must
        // appear in raw.
        string body = new HTTP().SendData("http://127.0.0.1:" + port + "/", "", "", 5, resp, "POST", Headers(), "<a/>",
            ref ok, null, true, false, "", "", "", ref raw, ref status);
        await server;
        Assert.Equal("<Envelope><Body><Fault>bad</Fault></Body></Envelope>", body);
        Assert.Equal(500, status); Assert.Contains(" 500 ", raw);
    }

    [Theory]
    [InlineData("HEAD")]
    [InlineData("OPTIONS")]
    public async Task HeadAndOptionsFillTheHeaderList(string method)
    {
        int port = FreePort();
        var server = Serve(port, 200, "");
        // The list starts with an old row that must be gone afterwards, so GetData replaces the
        // list's contents instead of appending.
        ArrayList resp = Headers("old", "row"); bool ok = false;
        new HTTP().GetData("http://127.0.0.1:" + port + "/", "", "", 5000, resp, method, Headers(), ref ok, null, false, "", "", "");
        Assert.Equal(method, (await server).Item1.HttpMethod);
        Assert.DoesNotContain(resp.Cast<HTTPheaders>(), h => h.Name == "old");
        Assert.Contains(resp.Cast<HTTPheaders>(), h => h.Name == "X-Test" && h.Value == "yes");
    }

    [Fact]
    public async Task PutSendsTheFileBytesUnchanged()
    {
        int port = FreePort();
        var server = Serve(port, 201, "");
        string file = Path.GetTempFileName();
        // All 256 byte values, so any text decoding or line-end change on the way would fail the
        // comparison.
        byte[] data = Enumerable.Range(0, 256).Select(i => (byte)i).ToArray();
        File.WriteAllBytes(file, data);
        bool ok = false;
        new HTTP().SendFile("http://127.0.0.1:" + port + "/up.bin", "", "", 5000, new ArrayList(), "PUT", Headers(), file,
            ref ok, null, false, "", "", "");
        var req = await server;
        Assert.Equal("PUT", req.Item1.HttpMethod);
        Assert.Equal(data, req.Item2);
        File.Delete(file);
    }

    [Fact]
    public void RefusedPortReturnsErrorTextWithoutThrowing()
    {
        int port = FreePort();
        bool ok = true; string raw = ""; int status = -1;
        DateTime start = DateTime.Now;
        string body = new HTTP().SendData("http://127.0.0.1:" + port + "/", "", "", 2000, new ArrayList(), "POST", Headers(),
            "<a/>", ref ok, null, true, false, "", "", "", ref raw, ref status);
        // Nothing listens on the port, so the connection is refused within the 2000 timeout; ok
        // becomes false, status 0, and the returned error text also appears in raw.
        Assert.True((DateTime.Now - start).TotalSeconds < 3);
        Assert.False(ok); Assert.Equal(0, status);
        Assert.False(string.IsNullOrEmpty(body)); Assert.Contains(body, raw);
    }
}
