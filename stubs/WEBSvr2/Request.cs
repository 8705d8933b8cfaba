// Stand-in for the WEBSvr2 server component's Request, which is Windows COM and not to be had
// here. It answers from the request it is given; members that Catonet2 does not call throw
// NotSupportedException.
using System;
using System.Linq;
using System.Text;

namespace WEBSvr2
{
    public class Request : MarshalByRefObject, Interop.WEBSvr2.Request
    {
        readonly Server server;
        readonly string query;
        readonly string remoteHost;
        readonly string allHttp;
        readonly string allRaw;
        readonly byte[] bodyBytes;
        int bytesRead;

        // Each header is a raw "Name: value" line.
        public Request(Server server, string requestType, string page, string query, string body, string remoteHost, params string[] headers)
        {
            this.server = server;
            RequestType = requestType;
            RequestPage = page;
            this.query = query;
            Body = body;
            this.remoteHost = remoteHost;
            allRaw = string.Join("\r\n", headers);
            allHttp = string.Join("\r\n", headers.Select(header =>
            {
                int colon = header.IndexOf(':');
                return "HTTP_" + header.Substring(0, colon).Trim().ToUpperInvariant().Replace('-', '_') + ": " + header.Substring(colon + 1).Trim();
            }));
            bodyBytes = Encoding.UTF8.GetBytes(body);
        }

        public string RequestType { get; }

        public string RequestPage { get; }

        public string Body { get; }

        public string DefaultResponseFile
        {
            get { return server.MapVirtualPath(RequestPage); }
        }

        public object BinaryRead(int Count)
        {
            byte[] chunk = bodyBytes.Skip(bytesRead).Take(Count).ToArray();
            bytesRead += chunk.Length;
            return chunk;
        }

        // ALL_HTTP and ALL_RAW come back as objects with a Value, the others as plain strings.
        public object ServerVariables(string Name)
        {
            switch (Name)
            {
                case "ALL_HTTP":
                    return new ServerVariable(allHttp);
                case "ALL_RAW":
                    return new ServerVariable(allRaw);
                case "URL":
                case "PATH_INFO":
                    return RequestPage;
                case "QUERY_STRING":
                    return query;
                case "REMOTE_HOST":
                    return remoteHost;
                default:
                    return "";
            }
        }

        public override object InitializeLifetimeService()
        {
            return null;
        }

        public string MapPath(string InPath) { throw new NotSupportedException(); }
    }

    [Serializable]
    public class ServerVariable
    {
        readonly string text;

        public ServerVariable(string text)
        {
            this.text = text;
        }

        // The server's Value takes an optional argument; Catonet2 passes it as missing.
        public string Value(object Index = null)
        {
            return text;
        }
    }
}
