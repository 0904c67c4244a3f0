// Stand-in for the licence web service (the SOAP service of aqtservice/aqtservice.vb) and for the optional
// licence server that dbamdi's ContactLicenseServer reaches over TCP. Neither can be had here, so this one
// program serves both on this machine: checkCurrentVersion answers with the version given on its own command
// line; Activate, DeActivate, uqtlic, aqtuse and every licence-server message are always refused.
//   mono LicenceService.exe --version 1.2.3 [--http 80] [--tcp 9050]
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Xml;

static class Program
{
    const string Ns = "http://www.dbbrowser.example/";
    const string Refused = "Refused: this is the stand-in licence service, which activates nothing.";

    static int Main(string[] args)
    {
        string version = null; int http = 80, tcp = 9050;
        for (int i = 0; i + 1 < args.Length; i += 2)
        {
            if (args[i] == "--version") version = args[i + 1];
            else if (args[i] == "--http") http = int.Parse(args[i + 1]);
            else if (args[i] == "--tcp") tcp = int.Parse(args[i + 1]);
        }
        if (version == null) { Console.Error.WriteLine("usage: LicenceService --version VERSION [--http PORT] [--tcp PORT]"); return 2; }

        var tcpListener = new TcpListener(IPAddress.Loopback, tcp);
        tcpListener.Start();
        new Thread(() => { while (true) RefuseLicenceServerMessage(tcpListener.AcceptTcpClient()); }) { IsBackground = true }.Start();

        var listener = new HttpListener();
        listener.Prefixes.Add("http://*:" + http + "/");
        listener.Start();
        Console.WriteLine("licence stand-in: SOAP on port " + http + ", licence server on port " + tcp + ", current version " + version);
        while (true)
        {
            var ctx = listener.GetContext();
            try { Answer(ctx, version); }
            catch (Exception ex) { Console.Error.WriteLine(ex.Message); }
            finally { ctx.Response.Close(); }
        }
    }

    static void RefuseLicenceServerMessage(TcpClient client)
    {
        using (client)
        {
            var stream = client.GetStream();
            var buffer = new byte[4096];
            stream.Read(buffer, 0, buffer.Length);
            var reply = Encoding.ASCII.GetBytes("REFUSED;");
            stream.Write(reply, 0, reply.Length);
        }
    }

    static void Answer(HttpListenerContext ctx, string version)
    {
        var request = new XmlDocument();
        using (var reader = new StreamReader(ctx.Request.InputStream, Encoding.UTF8)) request.LoadXml(reader.ReadToEnd());
        var ns = new XmlNamespaceManager(request.NameTable);
        ns.AddNamespace("s", "http://schemas.xmlsoap.org/soap/envelope/");
        ns.AddNamespace("a", Ns);
        var call = request.SelectSingleNode("/s:Envelope/s:Body/*", ns);
        string op = call == null ? "" : call.LocalName;
        string Arg(string name) { var n = call.SelectSingleNode(".//a:" + name, ns); return n == null ? "" : n.InnerText; }

        string result;
        switch (op)
        {
            case "checkCurrentVersion": // an empty response_text is the program's sign of a good answer
                result = El("currentversion", version) + El("response_text", "") +
                         El("regname", Arg("regname")) + El("error_text", "");
                break;
            case "Activate":
            case "DeActivate":
                result = El("activation_key", "") + El("activated_ok", "false") + El("response_text", Refused) +
                         El("aqtversion", version) + El("error_text", Refused) + El("response_comments", "");
                break;
            case "uqtlic":
                result = El("maxusage", "0") + El("currusage", "0") + El("ContactServerMins", "0") + El("ServerNoncontactWarning", "0") +
                         El("serverNonContactLockout", "0") + El("Message", Refused) + El("locked", "true") + El("procok", "false") +
                         El("errmsg", Refused) + El("hashcode", "");
                break;
            case "aqtuse":
                result = El("useok", "false") + El("error_text", Refused);
                break;
            default:
                ctx.Response.StatusCode = 500;
                Write(ctx, "<soap:Fault><faultcode>soap:Client</faultcode><faultstring>Unknown operation " + SecurityElement(op) + "</faultstring></soap:Fault>");
                return;
        }
        Write(ctx, "<" + op + "Response xmlns=\"" + Ns + "\"><" + op + "Result>" + result + "</" + op + "Result></" + op + "Response>");
    }

    static string El(string name, string value) { return "<" + name + ">" + SecurityElement(value) + "</" + name + ">"; }
    static string SecurityElement(string s) { return System.Security.SecurityElement.Escape(s ?? ""); }

    static void Write(HttpListenerContext ctx, string body)
    {
        var xml = "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\"><soap:Body>" +
                  body + "</soap:Body></soap:Envelope>";
        var bytes = Encoding.UTF8.GetBytes(xml);
        ctx.Response.ContentType = "text/xml; charset=utf-8";
        ctx.Response.ContentLength64 = bytes.Length;
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
    }
}
