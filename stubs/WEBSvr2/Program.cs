// The start, in the stand-in for the WEBSvr2 server component: it does the host's part for one
// request, calls Catonet2 as the server would, and prints the answer.
//   WEBSvr2 <site folder> <page> [query] [POST body] [--process-request]
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using Catonet2;

namespace WEBSvr2
{
    public static class Program
    {
        const int Port = 80;

        public static int Main(string[] args)
        {
            bool processRequest = args.Contains("--process-request");
            string[] values = args.Where(arg => arg != "--process-request").ToArray();
            if (values.Length < 2 || values.Length > 4)
            {
                Console.Error.WriteLine("usage: WEBSvr2 <site folder> <page> [query] [POST body] [--process-request]");
                return 2;
            }
            string query = values.Length > 2 ? values[2] : "";
            string body = values.Length > 3 ? values[3] : null;
            var headers = new List<string> { "Host: localhost:" + Port, "User-Agent: WEBSvr2" };
            if (body != null)
            {
                headers.Add("Content-Type: application/x-www-form-urlencoded");
                headers.Add("Content-Length: " + Encoding.UTF8.GetByteCount(body));
            }
            PrepareSite(values[0]);
            var server = new Server(values[0], Port);
            var request = new Request(server, body == null ? "GET" : "POST", values[1], query, body ?? "", "127.0.0.1", headers.ToArray());
            var response = new Response();
            Serve(new CCatonet(), server, request, response, processRequest);

            Console.WriteLine("Status: " + response.Code);
            Console.WriteLine("Content-Type: " + response.ContentType);
            if (response.CacheControl != null) Console.WriteLine("Cache-Control: " + response.CacheControl);
            foreach (var header in response.Headers) Console.WriteLine(header.Key + ": " + header.Value);
            Console.WriteLine();
            using (Stream stdout = Console.OpenStandardOutput()) response.Output.WriteTo(stdout);
            return 0;
        }

        // The application host loads Catonet2, the interop and this assembly from the site's bin/.
        public static void PrepareSite(string siteFolder)
        {
            string bin = Directory.CreateDirectory(Path.Combine(siteFolder, "bin")).FullName;
            foreach (var type in new[] { typeof(CCatonet), typeof(Interop.WEBSvr2.Server), typeof(Program) })
            {
                string assembly = type.Assembly.Location;
                File.Copy(assembly, Path.Combine(bin, Path.GetFileName(assembly)), true);
            }
        }

        // Calls Catonet2 as the server does for each request.
        public static void Serve(CCatonet catonet, Server server, Request request, Response response, bool processRequest)
        {
            if (processRequest)
            {
                catonet.ProcessRequest(server, request, response);
            }
            else
            {
                catonet.ProcessRequestEx(((ServerVariable)request.ServerVariables("ALL_HTTP")).Value(), ((ServerVariable)request.ServerVariables("ALL_RAW")).Value(),
                    (string)request.ServerVariables("URL"), (string)request.ServerVariables("QUERY_STRING"), (string)request.ServerVariables("REMOTE_HOST"), server, request, response);
            }
        }
    }
}
