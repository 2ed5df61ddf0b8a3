// Stand-in host for the index web services IndexApp, IndexSolr and IndexZ39 (their own host
// program is not in the repository). It answers their SOAP 1.1 calls on 127.0.0.1 by running the
// program's own server code, BelsaVik.IndexApp/IndexSolr/IndexZ39.Service, so a part that only
// has the SOAP path (ServiceIndexApp/ServiceIndexSolr/ServiceIndexZ39 = TRUE) reaches the same
// code that runs in-process otherwise. IndexProcess updates every record lib_bibindex still
// marks as not indexed for that service. A plain GET answers 200, as the callers probe the URL.
// Usage: IndexHost.exe PORT DBSERVER DBSERVICE DBUSER DBPASSWORD
using System;
using System.Data;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml;
using BelsaVik.Database;

static class Program
{
    static readonly object running = new object();
    static volatile bool busy, stop;

    static void Main(string[] args)
    {
        DbConfig.Server = args[1];
        DbConfig.Service = args[2];
        DbConfig.DbUser = args[3];
        DbConfig.DBPwd = args[4];
        var listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + args[0] + "/");
        listener.Start();
        while (true)
        {
            var ctx = listener.GetContext();
            ThreadPool.QueueUserWorkItem(_ => Answer(ctx));
        }
    }

    static Func<string, bool> Updater(string kind)
    {
        switch (kind)
        {
            case "indexapp": return bibid => new BelsaVik.IndexApp.Service().SpecificUpdate(bibid);
            case "indexsolr": return bibid => new BelsaVik.IndexSolr.Service().SpecificUpdate(bibid);
            case "indexz39": return bibid => new BelsaVik.IndexZ39.Service().SpecificUpdate(bibid);
            default: return null;
        }
    }

    static void Answer(HttpListenerContext ctx)
    {
        string kind = ctx.Request.Url.Segments.Length > 1 ? ctx.Request.Url.Segments[1].Trim('/').ToLower() : "";
        var update = Updater(kind);
        string status = "200 OK", body;
        try
        {
            if (update == null) { ctx.Response.StatusCode = 404; ctx.Response.Close(); return; }
            if (ctx.Request.HttpMethod != "POST") { Send(ctx, 200, "text/html", "<html><body>" + kind + " stand-in host</body></html>"); return; }
            var doc = new XmlDocument();
            doc.Load(ctx.Request.InputStream);
            var op = doc.DocumentElement.SelectSingleNode("*[local-name()='Body']/*");
            string result = null;
            switch (op.LocalName)
            {
                case "SpecificUpdate":
                    var bibid = op.SelectSingleNode("*[local-name()='bibid']");
                    result = update(bibid == null ? "" : bibid.InnerText) ? "true" : "false";
                    break;
                case "getProcessStatus": result = busy ? "true" : "false"; break;
                case "startProcess": stop = false; break;
                case "stopProcess": stop = true; break;
                case "IndexProcess": new Thread(() => IndexProcess(kind, update)).Start(); break;
                default: throw new InvalidOperationException("no operation " + op.LocalName);
            }
            body = "<" + op.LocalName + "Response xmlns=\"http://tempuri.org/\">"
                 + (result == null ? "" : "<" + op.LocalName + "Result>" + result + "</" + op.LocalName + "Result>")
                 + "</" + op.LocalName + "Response>";
        }
        catch (Exception ex)
        {
            status = "500";
            body = "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" + SecurityElementEscape(ex.Message) + "</faultstring></soap:Fault>";
        }
        Send(ctx, status == "500" ? 500 : 200, "text/xml; charset=utf-8",
             "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\"><soap:Body>" + body + "</soap:Body></soap:Envelope>");
    }

    // Updates every record that lib_bibindex marks as neither indexed nor skipped for this service.
    static void IndexProcess(string kind, Func<string, bool> update)
    {
        lock (running)
        {
            busy = true;
            string column = kind.Substring("index".Length);
            DataTable pending = new DbExecute().GetRows("select bibid from lib_bibindex where nvl(index" + column + ",0)=0 and nvl(skip" + column + ",0)=0");
            if (pending != null)
                foreach (DataRow row in pending.Rows)
                {
                    if (stop) break;
                    update(row[0].ToString());
                }
            busy = false;
        }
    }

    static string SecurityElementEscape(string s) { return System.Security.SecurityElement.Escape(s); }

    static void Send(HttpListenerContext ctx, int code, string type, string text)
    {
        var data = Encoding.UTF8.GetBytes(text);
        ctx.Response.StatusCode = code;
        ctx.Response.ContentType = type;
        ctx.Response.ContentLength64 = data.Length;
        ctx.Response.OutputStream.Write(data, 0, data.Length);
        ctx.Response.Close();
    }
}
