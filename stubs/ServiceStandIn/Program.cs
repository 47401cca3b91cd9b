// Stand-in for the web service and the XML connector that the program's requests go to, for runs by hand
// (not part of the build of the program or of the tests). Usage: ServiceStandIn.exe <port> [folder]
// It listens on http://127.0.0.1:<port>/ and logs each request line and header to the console.
//   POST     answers an XML response built from the request: an element named after the request's root element
//            + "Response" (for a SOAP envelope: the first element in its Body, and the answer is an envelope too)
//            that holds the request's values (its elements without child elements). A request that holds an
//            element named "Fault" gets a SOAP Fault (faultstring = that element's text) with status 500.
//   GET/HEAD serve the files of the folder; the default folder is stubs/ServiceStandIn/www, found from
//            bin/Debug/net48/ as ../../../www. The URL path is the file's path in the folder.
//   OPTIONS  answers 200 with an Allow header; PUT stores the body as that file in the folder (201).
//   Other methods get 405.
using System;
using System.IO;
using System.Net;
using System.Security;
using System.Text;
using System.Xml;

namespace ServiceStandIn
{
    static class Program
    {
        const string Allow = "GET, HEAD, POST, PUT, OPTIONS";
        static string folder;

        static void Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0]) : 8080;
            folder = Path.GetFullPath(args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "www"));
            HttpListener listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            Console.WriteLine("Listening on http://127.0.0.1:" + port + "/, serving " + folder);
            while (true)
            {
                HttpListenerContext c = listener.GetContext();
                try { Answer(c.Request, c.Response); }
                catch (Exception ex) { Console.WriteLine("Error: " + ex.Message); c.Response.StatusCode = 500; }
                Console.WriteLine("-> " + c.Response.StatusCode + Environment.NewLine);
                c.Response.Close();
            }
        }

        static void Answer(HttpListenerRequest req, HttpListenerResponse resp)
        {
            Console.WriteLine(req.HttpMethod + " " + req.RawUrl + " HTTP/" + req.ProtocolVersion);
            foreach (string name in req.Headers) Console.WriteLine(name + ": " + req.Headers[name]);
            MemoryStream body = new MemoryStream();
            req.InputStream.CopyTo(body);
            string file = Path.Combine(folder, Uri.UnescapeDataString(req.Url.AbsolutePath).TrimStart('/'));
            switch (req.HttpMethod)
            {
                case "POST":
                    Post(Encoding.UTF8.GetString(body.ToArray()), resp);
                    break;
                case "GET":
                case "HEAD":
                    if (!File.Exists(file)) { resp.StatusCode = 404; break; }
                    string ext = Path.GetExtension(file).ToLowerInvariant();
                    resp.ContentType = ext == ".xml" || ext == ".xsd" || ext == ".wsdl" ? "text/xml" : ext.StartsWith(".htm") ? "text/html" : "text/plain";
                    byte[] data = File.ReadAllBytes(file);
                    resp.ContentLength64 = data.Length;
                    if (req.HttpMethod == "GET") resp.OutputStream.Write(data, 0, data.Length);
                    break;
                case "OPTIONS":
                    resp.AddHeader("Allow", Allow);
                    break;
                case "PUT":
                    Directory.CreateDirectory(Path.GetDirectoryName(file));
                    File.WriteAllBytes(file, body.ToArray());
                    resp.StatusCode = 201;
                    break;
                default:
                    resp.StatusCode = 405;
                    resp.AddHeader("Allow", Allow);
                    break;
            }
        }

        static void Post(string text, HttpListenerResponse resp)
        {
            XmlDocument doc = new XmlDocument();
            doc.XmlResolver = null;
            try { doc.LoadXml(text); }
            catch (XmlException ex) { resp.StatusCode = 400; Write(resp, "text/plain", "Not XML: " + ex.Message); return; }
            XmlElement root = doc.DocumentElement;
            bool soap = root.LocalName == "Envelope";
            XmlElement request = (soap ? root.SelectSingleNode("*[local-name()='Body']/*") as XmlElement : null) ?? root;
            XmlNode fault = doc.SelectSingleNode("//*[local-name()='Fault']");
            string inner;
            if (fault != null)
            {
                resp.StatusCode = 500;
                soap = true;
                inner = "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" + SecurityElement.Escape(fault.InnerText) + "</faultstring></soap:Fault>";
            }
            else
            {
                StringBuilder sb = new StringBuilder("<" + request.LocalName + "Response>");
                foreach (XmlElement e in request.SelectNodes("descendant-or-self::*[not(*)]"))
                    sb.Append("<" + e.LocalName + ">" + SecurityElement.Escape(e.InnerText) + "</" + e.LocalName + ">");
                inner = sb.Append("</" + request.LocalName + "Response>").ToString();
            }
            if (soap)
                inner = "<soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\"><soap:Body>" + inner + "</soap:Body></soap:Envelope>";
            Write(resp, "text/xml; charset=utf-8", "<?xml version=\"1.0\" encoding=\"utf-8\"?>" + inner);
        }

        static void Write(HttpListenerResponse resp, string contentType, string text)
        {
            byte[] data = Encoding.UTF8.GetBytes(text);
            resp.ContentType = contentType;
            resp.ContentLength64 = data.Length;
            resp.OutputStream.Write(data, 0, data.Length);
        }
    }
}
