// Stand-in for Nancy 1.x and Nancy.Hosting.Self, which are not served: only the members ProfileUtility calls.
// NancyHost listens with System.Net.HttpListener; each GET request builds a new instance of every NancyModule
// subclass found in the loaded assemblies and runs the route registered for the path with Get["/path"] = ....
// View[name, model] reads Views/<name> (or Views/<name>.vbhtml/.cshtml/.html) under the application folder (the one
// holding this Nancy.dll, also when a test runner hosts it) and
// replaces each @Model.Property with the model's value: a DataTable becomes an HTML table, anything else
// HTML-encoded text. No Razor code runs.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;

namespace Nancy
{
    public static class StaticConfiguration
    {
        public static bool DisableErrorTraces { get; set; } = true;
    }

    public class Response
    {
        public HttpStatusCode StatusCode { get; set; } = HttpStatusCode.OK;
        public string ContentType { get; set; } = "text/html; charset=utf-8";
        public string Contents { get; set; } = "";
    }

    public class RouteBuilder
    {
        private readonly Dictionary<string, Func<dynamic, dynamic>> _routes;
        internal RouteBuilder(Dictionary<string, Func<dynamic, dynamic>> routes) { _routes = routes; }
        public Func<dynamic, dynamic> this[string path]
        {
            set { _routes[path] = value; }
        }
    }

    public class ViewRenderer
    {
        private static readonly string[] Extensions = { "", ".vbhtml", ".cshtml", ".html" };

        public Response this[string viewName, object model]
        {
            get
            {
                var folder = Path.Combine(Path.GetDirectoryName(typeof(ViewRenderer).Assembly.Location), "Views");
                var file = Extensions.Select(x => Path.Combine(folder, viewName + x)).FirstOrDefault(File.Exists)
                    ?? throw new FileNotFoundException($"View '{viewName}' was not found in {folder}.");
                var html = Regex.Replace(File.ReadAllText(file), @"@Model\.(\w+)", m =>
                {
                    var property = model?.GetType().GetProperty(m.Groups[1].Value);
                    if (property == null) return m.Value;
                    var value = property.GetValue(model, null);
                    return value is DataTable table ? ToHtml(table) : WebUtility.HtmlEncode(Convert.ToString(value));
                });
                return new Response { Contents = html };
            }
        }

        private static string ToHtml(DataTable table)
        {
            var sb = new StringBuilder("<table>\n<tr>");
            foreach (DataColumn c in table.Columns) sb.Append("<th>").Append(WebUtility.HtmlEncode(c.ColumnName)).Append("</th>");
            sb.Append("</tr>\n");
            foreach (DataRow r in table.Rows)
            {
                sb.Append("<tr>");
                foreach (var v in r.ItemArray) sb.Append("<td>").Append(WebUtility.HtmlEncode(Convert.ToString(v))).Append("</td>");
                sb.Append("</tr>\n");
            }
            return sb.Append("</table>").ToString();
        }
    }

    public abstract class NancyModule
    {
        internal readonly Dictionary<string, Func<dynamic, dynamic>> GetRoutes = new Dictionary<string, Func<dynamic, dynamic>>(StringComparer.OrdinalIgnoreCase);
        protected NancyModule() { Get = new RouteBuilder(GetRoutes); }
        public RouteBuilder Get { get; }
        public ViewRenderer View { get; } = new ViewRenderer();
    }
}

namespace Nancy.Hosting.Self
{
    public class UrlReservations
    {
        // Windows URL ACL reservations (netsh) do not exist here; the flag is kept and not acted on.
        public bool CreateAutomatically { get; set; }
    }

    public class HostConfiguration
    {
        public bool RewriteLocalhost { get; set; } = true;
        public UrlReservations UrlReservations { get; set; } = new UrlReservations();
    }

    public class NancyHost : IDisposable
    {
        private readonly HttpListener _listener = new HttpListener();
        private List<Type> _modules;

        public NancyHost(HostConfiguration configuration, params Uri[] baseUris)
        {
            foreach (var uri in baseUris)
            {
                var prefix = uri.ToString();
                if (configuration.RewriteLocalhost && uri.IsLoopback && uri.Host == "localhost")
                    prefix = prefix.Replace("://localhost", "://+");
                _listener.Prefixes.Add(prefix.EndsWith("/") ? prefix : prefix + "/");
            }
        }

        public void Start()
        {
            _modules = AppDomain.CurrentDomain.GetAssemblies().SelectMany(a =>
            {
                try { return a.GetTypes(); } catch (ReflectionTypeLoadException e) { return e.Types.Where(t => t != null).ToArray(); }
            }).Where(t => t.IsSubclassOf(typeof(NancyModule)) && !t.IsAbstract).ToList();
            _listener.Start();
            new Thread(Listen) { IsBackground = true, Name = "NancyHost" }.Start();
        }

        public void Stop()
        {
            if (_listener.IsListening) _listener.Stop();
        }

        public void Dispose()
        {
            Stop();
            _listener.Close();
        }

        private void Listen()
        {
            while (_listener.IsListening)
            {
                HttpListenerContext context;
                try { context = _listener.GetContext(); } catch (Exception) { return; }
                ThreadPool.QueueUserWorkItem(_ => Handle(context));
            }
        }

        private void Handle(HttpListenerContext context)
        {
            var response = new Response { StatusCode = HttpStatusCode.NotFound, Contents = "<h1>404 - Not Found</h1>" };
            try
            {
                var path = context.Request.Url.AbsolutePath;
                if (context.Request.HttpMethod == "GET" && path.Length > 1) path = path.TrimEnd('/');
                foreach (var type in _modules)
                {
                    var module = (NancyModule)Activator.CreateInstance(type);
                    // Paths match only as exact strings. A route such as "/item/{id}" never
                    // matches, unlike Nancy, which captures such segments.
                    if (context.Request.HttpMethod == "GET" && module.GetRoutes.TryGetValue(path, out var route))
                    {
                        // The route always receives an empty ExpandoObject. Nancy passes a
                        // DynamicDictionary of the captured route parameters.
                        object result = route(new System.Dynamic.ExpandoObject());
                        response = result as Response ?? new Response { Contents = Convert.ToString(result) };
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
                var e = ex is TargetInvocationException && ex.InnerException != null ? ex.InnerException : ex;
                response = new Response
                {
                    StatusCode = HttpStatusCode.InternalServerError,
                    Contents = "<h1>500 - Internal Server Error</h1>" + (StaticConfiguration.DisableErrorTraces ? "" : "<pre>" + WebUtility.HtmlEncode(e.ToString()) + "</pre>")
                };
            }
            try
            {
                var bytes = Encoding.UTF8.GetBytes(response.Contents ?? "");
                context.Response.StatusCode = (int)response.StatusCode;
                context.Response.ContentType = response.ContentType;
                context.Response.ContentLength64 = bytes.Length;
                context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                context.Response.Close();
            }
            catch (Exception) { }
        }
    }
}
