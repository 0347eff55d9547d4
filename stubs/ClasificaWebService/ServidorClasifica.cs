// Stands in for the Clasifica web service (http://203.0.113.52:5657/), which can't be had here:
// POST api/PosicionNCM/ObtenerPosiciones with a JSON list of NCM codes answers, for each asked code found in the
// data file, its position view: {"Posicion","Aranceles":[{"Tipo","Valor"}],"TieneLNA","NombreLNA"}.
// The data file is a JSON list of such positions. Start: mono ClasificaWebService.exe datos.json [puerto]
// (listens on http://127.0.0.1:puerto/, 5657 by default).
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using Newtonsoft.Json.Linq;

namespace ClasificaWebService
{
    public sealed class ServidorClasifica : IDisposable
    {
        private readonly HttpListener listener = new HttpListener();
        private readonly JArray posiciones;

        public string Url { get; }

        public ServidorClasifica(string archivoDatos, int puerto = 0)
        {
            posiciones = JArray.Parse(File.ReadAllText(archivoDatos));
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
            if (ctx.Request.HttpMethod == "POST" && ctx.Request.Url.AbsolutePath.TrimEnd('/').Equals("/api/PosicionNCM/ObtenerPosiciones", StringComparison.OrdinalIgnoreCase))
            {
                var pedidas = JArray.Parse(new StreamReader(ctx.Request.InputStream).ReadToEnd()).Select(t => (string)t).ToList();
                respuesta = new JArray(posiciones.Where(p => pedidas.Contains((string)p["Posicion"]))).ToString();
                Console.WriteLine("ObtenerPosiciones: " + pedidas.Count + " pedidas");
            }
            else { status = 404; respuesta = "No encontrado"; }
            var bytes = Encoding.UTF8.GetBytes(respuesta);
            ctx.Response.StatusCode = status;
            ctx.Response.ContentType = "application/json; charset=utf-8";
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }

        public void Dispose() { listener.Close(); }

        public static void Main(string[] args)
        {
            using (var s = new ServidorClasifica(args[0], args.Length > 1 ? int.Parse(args[1]) : 5657))
            {
                Console.WriteLine("Clasifica web service en " + s.Url + " (Enter para terminar)");
                Console.ReadLine();
            }
        }
    }
}
