/*
 * Sends one HTTP request through HttpWebRequest and returns the decoded response body. SendData,
 * GetData and SendFile differ only in where the body bytes come from: UTF-8 text, nothing, or a
 * file's bytes. All three pass into the private Send. Send builds the request from the URL,
 * credentials, proxy, client certificate and header rows, writes the body, reads the response and
 * refills the caller's response-header list. It also writes a text transcript of both sides into
 * rawDialog and the numeric status into statusCode, which only SendData hands back. Decode then
 * chooses the character set for the body bytes.
 */
using System;
using System.Collections;
using System.IO;
using System.Net;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Text.RegularExpressions;

namespace EPOXMLProtocolModuleSSL
{
    /// <summary>One HTTP header row; lists of them are bound to the header grids (column 0 Name, column 1 Value).</summary>
    public class HTTPheaders
    {
        /// <summary>
        /// Name decides how Send applies the row: some names map to HttpWebRequest properties, some
        /// are dropped, and the rest go into the header collection; rows with a blank Name are
        /// ignored.
        /// </summary>
        public string Name { get; set; }
        public string Value { get; set; }
    }

    /// <summary>The send methods in the order of the method combo; the name without its leading "e" is the verb.</summary>
    public enum eMethod { ePOST = 0, ePUT, eOPTIONS, eHEAD, eDELETE, eTRACE, eCONNECT, eGET }

    /// <summary>The form's completion callback (frmMain.GetThreadCompleted).</summary>
    public delegate void CallBackProtocol(string getText, int getTextcount, string pCharSet, ArrayList pLORVATRO_R,
        ArrayList pLORVATRO_H, string strThreadName, DateTime StartDate, bool NewTab, string HttpText);

    /// <summary>
    /// Sends one request with System.Net and returns the response body for every status code. Nothing is thrown:
    /// a transport failure comes back as its message, with ok False and status code 0.
    /// </summary>
    public class HTTP
    {
        /// <summary>Sends body as UTF-8 (callers have already turned non-ASCII text into numeric entities when isText is set).</summary>
        public string SendData(string url, string user, string password, int timeout, ArrayList respHeaders, string method,
            ArrayList reqHeaders, string body, ref bool ok, string certFile, bool isText, bool useProxy, string proxyHost,
            string proxyUser, string proxyPass, ref string rawDialog, ref int statusCode)
        {
            // A null body is sent as zero bytes; the array length later decides in Send whether
            // Content-Length is written.
            return Send(url, user, password, timeout, respHeaders, method, reqHeaders, Encoding.UTF8.GetBytes(body ?? ""),
                ref ok, certFile, useProxy, proxyHost, proxyUser, proxyPass, ref rawDialog, ref statusCode);
        }

        /// <summary>Sends no body; POST and PUT go out with Content-Length 0.</summary>
        public string GetData(string url, string user, string password, int timeout, ArrayList respHeaders, string method,
            ArrayList reqHeaders, ref bool ok, string certFile, bool useProxy, string proxyHost, string proxyUser, string proxyPass)
        {
            // These locals only receive the transcript and status from Send, and GetData does not
            // pass them on.
            string raw = null; int status = 0;
            // An empty array means Send opens no request stream and writes Content-Length 0 only
            // for POST and PUT.
            return Send(url, user, password, timeout, respHeaders, method, reqHeaders, new byte[0],
                ref ok, certFile, useProxy, proxyHost, proxyUser, proxyPass, ref raw, ref status);
        }

        /// <summary>Sends the bytes of fileName unchanged.</summary>
        public string SendFile(string url, string user, string password, int timeout, ArrayList respHeaders, string method,
            ArrayList reqHeaders, string fileName, ref bool ok, string certFile, bool useProxy, string proxyHost, string proxyUser, string proxyPass)
        {
            string raw = null; int status = 0;
            try
            {
                // A missing or unreadable file throws here, before any request is made, and is
                // reported through the catch below.
                byte[] data = File.ReadAllBytes(CleanPath(fileName));
                return Send(url, user, password, timeout, respHeaders, method, reqHeaders, data,
                    ref ok, certFile, useProxy, proxyHost, proxyUser, proxyPass, ref raw, ref status);
            }
            catch (Exception ex)
            {
                // Send catches its own failures, so this path covers the file read and CleanPath,
                // which throws on a null name.
                ok = false;
                return ex.Message;
            }
        }

        /// <summary>
        /// Collapses a doubled backslash to one and turns a "/\" pair into "/", so a path with
        /// doubled separators such as C:\\data\\a.xml becomes C:\data\a.xml.
        /// </summary>
        private static string CleanPath(string path)
        {
            return path.Replace("\\\\", "\\").Replace("/\\", "/");
        }

        /// <summary>
        /// Every exception inside is caught, so this always returns a string and always sets ok:
        /// the body text when an HTTP answer arrived, the error message otherwise.
        /// </summary>
        private string Send(string url, string user, string password, int timeout, ArrayList respHeaders, string method,
            ArrayList reqHeaders, byte[] body, ref bool ok, string certFile, bool useProxy, string proxyHost,
            string proxyUser, string proxyPass, ref string rawDialog, ref int statusCode)
        {
            // Declared outside the try so the catch can still show whatever request lines were
            // built before the failure.
            string head = "";
            try
            {
                if (!url.StartsWith("http://", StringComparison.OrdinalIgnoreCase) && !url.StartsWith("https://", StringComparison.OrdinalIgnoreCase))
                    url = "http://" + url;
                // ProtocolThread passes milliseconds, the form's direct calls pass seconds.
                int ms = timeout <= 0 ? 10000 : timeout < 1000 ? timeout * 1000 : timeout;
                // The OR keeps the protocols already enabled and adds TLS 1.2; the setting is
                // process-wide, so it holds for every later request in the program.
                ServicePointManager.SecurityProtocol |= SecurityProtocolType.Tls12;
                HttpWebRequest req = (HttpWebRequest)WebRequest.Create(url);
                req.Method = method;
                // For example timeout 30 gives 30000 ms, 5000 stays 5000 ms, and 0 or a negative
                // value gives 10000 ms; the same value bounds the wait for the response and each
                // stream read or write.
                req.Timeout = ms;
                req.ReadWriteTimeout = ms;
                req.KeepAlive = false;
                // A test tool talks to test servers: self-signed server certificates are accepted.
                req.ServerCertificateValidationCallback = (s, c, ch, e) => true;
                // Null means no proxy at all rather than the system default; only an explicit
                // proxy host below sets one.
                req.Proxy = null;
                if (useProxy && !string.IsNullOrEmpty(proxyHost))
                {
                    WebProxy proxy = new WebProxy(proxyHost);
                    if (!string.IsNullOrEmpty(proxyUser)) proxy.Credentials = new NetworkCredential(proxyUser, proxyPass);
                    req.Proxy = proxy;
                }
                // Turns off the Expect: 100-continue handshake, so a body goes out together with
                // the headers instead of waiting for an interim reply.
                req.ServicePoint.Expect100Continue = false;
                // The certificate is added only when the file exists; a missing file sends the
                // request without one and raises no error.
                if (!string.IsNullOrEmpty(certFile) && File.Exists(CleanPath(certFile)))
                    req.ClientCertificates.Add(X509Certificate.CreateFromCertFile(CleanPath(certFile)));
                // Basic credentials are sent with the first request rather than after a challenge,
                // as user:password in UTF-8 then Base64; an empty user sends no Authorization
                // header.
                if (!string.IsNullOrEmpty(user))
                    req.Headers["Authorization"] = "Basic " + Convert.ToBase64String(Encoding.UTF8.GetBytes(user + ":" + password));
                // A copy: the list is the one bound to the grid and shared by parallel sends.
                foreach (object o in new ArrayList(reqHeaders ?? new ArrayList()))
                {
                    // Items that are not HTTPheaders, or that have a blank Name, are skipped
                    // without notice.
                    HTTPheaders h = o as HTTPheaders;
                    if (h == null || string.IsNullOrWhiteSpace(h.Name)) continue;
                    string value = h.Value ?? "";
                    // Names are compared trimmed and lower-cased, so "Content-Type", "content-type
                    // " and "contenttype" all set ContentType; headers HttpWebRequest restricts
                    // must go through its properties.
                    switch (h.Name.Trim().ToLowerInvariant())
                    {
                        case "contenttype": case "content-type": req.ContentType = value; break;
                        // Content-Length comes from the body, Connection and Expect from the
                        // settings above, and a row named method is dropped, so none of these rows
                        // is sent.
                        case "contentlength": case "content-length": case "method": case "connection": case "expect": break;
                        case "accept": req.Accept = value; break;
                        case "user-agent": req.UserAgent = value; break;
                        case "referer": req.Referer = value; break;
                        case "host": req.Host = value; break;
                        // Any other name is added as given; a name HttpWebRequest reserves, such
                        // as Date or Range, makes Add throw, and the outer catch returns that
                        // message.
                        default: req.Headers.Add(h.Name.Trim(), value); break;
                    }
                }
                Uri uri = req.RequestUri;
                // The transcript's request part is assembled before sending. Headers.ToString ends
                // with a blank line, which TrimEnd removes so exactly one CRLF follows.
                // Content-Length, set below, is not part of it.
                head = method + " " + uri.PathAndQuery + " HTTP/1.1\r\nHost: " + uri.Authority + "\r\n" + req.Headers.ToString().TrimEnd() + "\r\n";
                // POST and PUT always get a Content-Length, 0 when empty; other verbs get one only
                // with a body, and GET and HEAD never do. For example DELETE with 12 bytes sends
                // Content-Length 12 and the body, while DELETE with none sends neither.
                if (method == "POST" || method == "PUT" || (body.Length > 0 && method != "GET" && method != "HEAD"))
                {
                    req.ContentLength = body.Length;
                    // With an empty body the request stream is never opened; Content-Length 0
                    // alone goes out.
                    if (body.Length > 0)
                        using (Stream s = req.GetRequestStream()) s.Write(body, 0, body.Length);
                }
                HttpWebResponse resp;
                try
                {
                    // GetResponse throws WebException for 4xx and 5xx; the filter below takes only
                    // exceptions that carry a response, so timeouts and name-lookup failures fall
                    // through to the outer catch.
                    resp = (HttpWebResponse)req.GetResponse();
                }
                catch (WebException ex) when (ex.Response is HttpWebResponse)
                {
                    resp = (HttpWebResponse)ex.Response; // 4xx and 5xx (SOAP faults) keep their body
                }
                using (resp)
                {
                    // The whole body is buffered before decoding, because the charset may only be
                    // known from its first bytes in the XML declaration.
                    MemoryStream mem = new MemoryStream();
                    // A null stream leaves the buffer empty, so the body decodes to "".
                    using (Stream s = resp.GetResponseStream()) if (s != null) s.CopyTo(mem);
                    // The caller's list is emptied and refilled in place, so a grid bound to it
                    // sees the new rows; a null list throws here, and the send is reported as
                    // failed.
                    respHeaders.Clear();
                    for (int i = 0; i < resp.Headers.Count; i++)
                        respHeaders.Add(new HTTPheaders { Name = resp.Headers.GetKey(i), Value = resp.Headers.Get(i) });
                    // Also set for error answers: a 500 reply still gives ok true with statusCode
                    // 500.
                    statusCode = (int)resp.StatusCode;
                    rawDialog = head + "\r\nHTTP/" + resp.ProtocolVersion + " " + statusCode + " " + resp.StatusDescription + "\r\n"
                        + resp.Headers.ToString().TrimEnd() + "\r\n";
                    // ok means an HTTP answer arrived, not that its status was in the 2xx range.
                    ok = true;
                    return Decode(mem.ToArray(), resp.ContentType);
                }
            }
            catch (Exception ex)
            {
                ok = false;
                // Status 0 marks that no HTTP answer was received.
                statusCode = 0;
                // The transcript keeps the request part built so far, then the message on its own
                // line; a failure before head was built leaves only the message.
                rawDialog = head + (head == "" ? "" : "\r\n") + ex.Message;
                return ex.Message;
            }
        }

        /// <summary>Decodes by the Content-Type charset, else by the XML declaration's encoding, else as UTF-8.</summary>
        private static string Decode(byte[] data, string contentType)
        {
            // The charset parameter is tried first, quoted or not, ending at a quote, semicolon or
            // whitespace; for example text/xml; charset="ISO-8859-1" yields ISO-8859-1.
            Match m = Regex.Match(contentType ?? "", "charset=\"?([^\";\\s]+)", RegexOptions.IgnoreCase);
            // Otherwise the first 200 bytes, read as ASCII, are searched for an XML declaration
            // with an encoding attribute, allowing only text without '<' before it.
            if (!m.Success)
                m = Regex.Match(Encoding.ASCII.GetString(data, 0, Math.Min(data.Length, 200)), "^[^<]*<\\?xml[^>]*encoding=[\"']([^\"']+)");
            Encoding enc = Encoding.UTF8;
            // An unknown charset name makes GetEncoding throw ArgumentException, and UTF-8 stays
            // in use.
            try { if (m.Success) enc = Encoding.GetEncoding(m.Groups[1].Value); } catch (ArgumentException) { }
            string text = enc.GetString(data);
            // A byte order mark decoded as U+FEFF is dropped so the text starts with the markup.
            return text.Length > 0 && text[0] == '\uFEFF' ? text.Substring(1) : text;
        }
    }
}
