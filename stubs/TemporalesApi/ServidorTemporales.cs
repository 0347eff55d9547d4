// Stands in for the Temporales REST API (https://api.temporales.example/), which can't be had here:
// POST api/Login {Usuario, Password} answers a token; GET api/temporales/GetUltimaDescargaFromTemporalesWeb?IDUsuario=
// with "Authorization: Bearer <token>" answers that user's items (camelCase, each with listCancelaciones).
// Users and items come from a JSON file: {"usuarios":[{"usuario":"juan","password":"..."}],"items":[{"idUsuario":"juan",...}]}.
// Start: mono TemporalesApi.exe datos.json [puerto]  (listens on http://127.0.0.1:puerto/, 5080 by default).
using System;
using System.Collections.Concurrent;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using Newtonsoft.Json.Linq;

namespace TemporalesApi
{
    public sealed class ServidorTemporales : IDisposable
    {
        private readonly HttpListener listener = new HttpListener();
        private readonly JObject datos;
        private readonly ConcurrentDictionary<string, string> tokens = new ConcurrentDictionary<string, string>();

        public string Url { get; }

        public ServidorTemporales(string archivoDatos, int puerto = 0)
        {
            datos = JObject.Parse(File.ReadAllText(archivoDatos));
            if (puerto == 0)
            {
                var libre = new TcpListener(IPAddress.Loopback, 0);
                libre.Start();
                puerto = ((IPEndPoint)libre.LocalEndpoint).Port;
                libre.Stop();
            }
            Url = "http://127.0.0.1:" + puerto + "/";
            listener.Prefixes.Add(Url);
            listener.Start();
            listener.BeginGetContext(Atender, null);
        }

        private void Atender(IAsyncResult ar)
        {
            HttpListenerContext ctx;
            try { ctx = listener.EndGetContext(ar); listener.BeginGetContext(Atender, null); }
            catch (Exception) { return; }
            int status = 200;
            string respuesta;
            var ruta = ctx.Request.Url.AbsolutePath.TrimEnd('/').ToLowerInvariant();
            if (ctx.Request.HttpMethod == "POST" && ruta == "/api/login")
            {
                var login = JObject.Parse(new StreamReader(ctx.Request.InputStream).ReadToEnd());
                var usuario = (string)login.GetValue("Usuario", StringComparison.OrdinalIgnoreCase);
                var password = (string)login.GetValue("Password", StringComparison.OrdinalIgnoreCase);
                bool valido = datos["usuarios"].Any(u => string.Equals((string)u["usuario"], usuario, StringComparison.OrdinalIgnoreCase) && (string)u["password"] == password);
                respuesta = valido ? Guid.NewGuid().ToString("N") : "Usuario o contraseña incorrectos";
                if (valido) tokens[respuesta] = usuario; else status = 401;
                Console.WriteLine("Login " + usuario + ": " + (valido ? "ok" : "rechazado"));
            }
            else if (ctx.Request.HttpMethod == "GET" && ruta == "/api/temporales/getultimadescargafromtemporalesweb")
            {
                var idUsuario = ctx.Request.QueryString["IDUsuario"];
                var auth = ctx.Request.Headers["Authorization"] ?? "";
                if (!auth.StartsWith("Bearer ") || !tokens.TryGetValue(auth.Substring(7).Trim(), out var dueño)
                    || !string.Equals(dueño, idUsuario, StringComparison.OrdinalIgnoreCase))
                {
                    status = 401;
                    respuesta = "Token invalido";
                }
                else
                {
                    var items = new JArray(datos["items"].Where(i => string.Equals((string)i["idUsuario"], idUsuario, StringComparison.OrdinalIgnoreCase)));
                    respuesta = items.ToString();
                    Console.WriteLine("Descarga de " + idUsuario + ": " + items.Count + " items");
                }
            }
            else
            {
                status = 404;
                respuesta = "No encontrado";
            }
            var bytes = Encoding.UTF8.GetBytes(respuesta);
            ctx.Response.StatusCode = status;
            ctx.Response.ContentType = status == 200 && respuesta.StartsWith("[") ? "application/json" : "text/plain";
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }

        public void Dispose() => listener.Close();

        public static void Main(string[] args)
        {
            using (var servidor = new ServidorTemporales(args[0], args.Length > 1 ? int.Parse(args[1]) : 5080))
            {
                Console.WriteLine("API Temporales en " + servidor.Url + " (Ctrl+C para terminar)");
                System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite);
            }
        }
    }
}
