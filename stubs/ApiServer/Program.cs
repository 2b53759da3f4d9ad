// Stand-in for the suite's web API server, which is not part of the code and can't be had: a small
// HttpListener program that answers the calendar's and phone book's POST /{Controller}/{Action} (JSON sent
// as text/plain) from in-memory stores, with the DorvaZa result as JSON or a non-2xx "ApiError:{...}".
// Start: mono ApiServer.exe [port]   (default port 8765; users from apiserver-data.json beside the exe)
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text;
using DorvaZa;
using Newtonsoft.Json;

namespace ApiServer
{
    /// <summary>A non-2xx answer with an ApiError body.</summary>
    public class ApiFault : Exception
    {
        public int Status; public string Details;
        public ApiFault(int status, string message, string details = "") : base(message) { Status = status; Details = details; }
    }

    public static class Program
    {
        public static string Url;

        public static int Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0]) : 8765;
            Db.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "apiserver-data.json"));
            var listener = new HttpListener();
            listener.Prefixes.Add($"http://127.0.0.1:{port}/");
            listener.Start();
            Url = $"http://127.0.0.1:{port}/";
            Console.WriteLine($"ApiServer listening on http://127.0.0.1:{port}/");
            while (true)
            {
                var ctx = listener.GetContext();
                try { Answer(ctx); } catch (Exception ex) { Console.WriteLine($"{ctx.Request.Url.AbsolutePath}: {ex.Message}"); }
            }
        }

        // One request at a time, so the stores need no locks.
        static void Answer(HttpListenerContext ctx)
        {
            int status = 200;
            string body;
            try
            {
                var path = ctx.Request.Url.AbsolutePath.Trim('/').Split('/');
                if (path.Length != 2) throw new ApiFault(404, "Unknown endpoint", ctx.Request.Url.AbsolutePath);
                // The link of a kept sender-verification e-mail, opened by its recipient (see EmailService.SendVerificationEmail).
                if (ctx.Request.HttpMethod == "GET" && path[0] == "Verify") body = JsonConvert.SerializeObject(Api.EmailService.Verify(Uri.UnescapeDataString(path[1])));
                else if (ctx.Request.HttpMethod != "POST") throw new ApiFault(405, "Only POST is served");
                else
                {
                    string text;
                    using (var r = new StreamReader(ctx.Request.InputStream, Encoding.UTF8)) text = r.ReadToEnd();
                    body = JsonConvert.SerializeObject(Dispatch(path[0], path[1], text));
                }
            }
            catch (Exception ex)
            {
                if (ex is TargetInvocationException && ex.InnerException != null) ex = ex.InnerException;
                var fault = ex as ApiFault;
                status = fault?.Status ?? 500;
                body = "ApiError:" + JsonConvert.SerializeObject(new ApiError(ex.Message, fault?.Details ?? ex.ToString()));
            }
            Console.WriteLine($"{ctx.Request.Url.AbsolutePath} {status}" + (status == 200 ? "" : " " + body));
            var bytes = Encoding.UTF8.GetBytes(body);
            ctx.Response.StatusCode = status;
            ctx.Response.ContentType = "application/json; charset=utf-8";
            ctx.Response.ContentLength64 = bytes.Length;
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }

        /// <summary>
        /// Controller = a class in ApiServer.Api, Action = its static method that returns object. Its first parameter is the
        /// DorvaZa request type; a second parameter (Sess) means the request's sid must name an open session.
        /// </summary>
        public static object Dispatch(string controller, string action, string json)
        {
            var m = Type.GetType("ApiServer.Api." + controller, false, true)?.GetMethods(BindingFlags.Public | BindingFlags.Static)
                .FirstOrDefault(x => x.ReturnType == typeof(object) && string.Equals(x.Name, action, StringComparison.OrdinalIgnoreCase));
            if (m == null) throw new ApiFault(404, "Unknown endpoint", controller + "/" + action);
            var ps = m.GetParameters();
            var req = JsonConvert.DeserializeObject(string.IsNullOrWhiteSpace(json) ? "{}" : json, ps[0].ParameterType);
            if (ps.Length == 1) return m.Invoke(null, new[] { req });
            var s = Db.Session((req as ApiRequest)?.sid);
            if (s == null) throw new ApiFault(401, "The session is no longer valid.", controller + "/" + action);
            return m.Invoke(null, new[] { req, s });
        }
    }
}
