// Stands in for the Despachos API (https://api.despachos.example), which can't be had here:
// POST api/ArchivoDespacho/PostCargarArchivo with the encrypted Authorization header (LOGIN|d/m/yyyy|user|master key,
// the client's scheme) and {UsuarioId, Archivo (base64)}: it decrypts and checks the header (today's date, a known
// user, this month's master key; else 401), decodes the txt and answers {NombreArchivo, Errores[{Codigo, Descripcion}]}:
// an error when the file is empty or not readable text. Received files are kept in Recibidos/ beside the program.
// Start: mono DespachosApi.exe [puerto] usuario...  (listens on http://127.0.0.1:puerto/, 5081 by default).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Security.Cryptography;
using System.Text;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace DespachosApi
{
    /// <summary>
    /// A loopback HttpListener whose callback re-arms BeginGetContext before handling, so requests
    /// can overlap. A port of 0 takes a free one found by briefly binding a TcpListener. Dispose
    /// stops listening, and the pending callback then returns on its failed EndGetContext. A header
    /// that fails to decrypt or parse counts as unauthorized, and the file is saved only when no
    /// error was found.
    /// </summary>
    public sealed class ServidorDespachos : IDisposable
    {
        private readonly HttpListener listener = new HttpListener();
        private readonly string[] usuarios;

        public string Url { get; }
        public string CarpetaRecibidos { get; } = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Recibidos");

        public ServidorDespachos(int puerto, params string[] usuarios)
        {
            this.usuarios = usuarios;
            if (puerto == 0)
            {
                var libre = new TcpListener(IPAddress.Loopback, 0);
                libre.Start();
                puerto = ((IPEndPoint)libre.LocalEndpoint).Port;
                libre.Stop();
            }
            Url = "http://127.0.0.1:" + puerto;
            listener.Prefixes.Add(Url + "/");
            listener.Start();
            listener.BeginGetContext(Atender, null);
        }

        // The client's scheme: PBKDF2 (Rfc2898, 1000 rounds) of its password and salt, AES-256-CBC, zero padding.
        private static string Desencriptar(string base64)
        {
            byte[] clave;
            using (var icp = new Rfc2898DeriveBytes("ENCRYPTION_PASSWORD", Encoding.ASCII.GetBytes("SALT_PLACEHOLDER")))
                clave = icp.GetBytes(32);
            using (var aes = new RijndaelManaged { Mode = CipherMode.CBC, Padding = PaddingMode.Zeros })
            using (var dec = aes.CreateDecryptor(clave, Encoding.ASCII.GetBytes("YOUR_IV_16_CHARS")))
            {
                var cifrado = Convert.FromBase64String(base64);
                return Encoding.UTF8.GetString(dec.TransformFinalBlock(cifrado, 0, cifrado.Length)).TrimEnd('\0');
            }
        }

        private string UsuarioAutenticado(string autorizacion)
        {
            try
            {
                var hoy = DateTime.Now;
                var partes = Desencriptar(autorizacion).Split('|');
                bool valido = partes.Length == 4 && partes[0] == "LOGIN" && partes[1] == $"{hoy.Day}/{hoy.Month}/{hoy.Year}"
                    && usuarios.Contains(partes[2], StringComparer.OrdinalIgnoreCase) && partes[3] == hoy.Year + "MASTER_KEY_PART" + hoy.Month;
                return valido ? partes[2] : null;
            }
            catch (Exception) { return null; }
        }

        private void Atender(IAsyncResult ar)
        {
            HttpListenerContext ctx;
            try { ctx = listener.EndGetContext(ar); listener.BeginGetContext(Atender, null); }
            catch (Exception) { return; }
            int status = 200;
            object respuesta;
            string usuario;
            if (ctx.Request.HttpMethod != "POST" || !ctx.Request.Url.AbsolutePath.Equals("/api/ArchivoDespacho/PostCargarArchivo", StringComparison.OrdinalIgnoreCase))
            {
                status = 404;
                respuesta = new { Message = "No encontrado" };
            }
            else if ((usuario = UsuarioAutenticado(ctx.Request.Headers["Authorization"] ?? "")) == null)
            {
                status = 401;
                respuesta = new { Message = "Autorizacion invalida" };
                Console.WriteLine("Rechazado: autorizacion invalida");
            }
            else
            {
                var cuerpo = JObject.Parse(new StreamReader(ctx.Request.InputStream).ReadToEnd());
                var errores = new List<object>();
                string texto = null;
                try
                {
                    var bytes = Convert.FromBase64String((string)cuerpo["Archivo"] ?? "");
                    texto = new UTF8Encoding(false, true).GetString(bytes);
                    if (texto.Contains('\0')) texto = null;
                }
                catch (Exception) { }
                if (texto == null)
                    errores.Add(new { Codigo = "ILEGIBLE", Descripcion = "El archivo no es un txt legible" });
                else if (texto.Trim().Length == 0)
                    errores.Add(new { Codigo = "VACIO", Descripcion = "El archivo esta vacio" });
                var nombre = $"despacho_{(int?)cuerpo["UsuarioId"]}_{DateTime.Now:yyyyMMddHHmmssfff}.txt";
                if (errores.Count == 0)
                {
                    Directory.CreateDirectory(CarpetaRecibidos);
                    File.WriteAllText(Path.Combine(CarpetaRecibidos, nombre), texto);
                }
                Console.WriteLine($"Recibido de {usuario} (UsuarioId {cuerpo["UsuarioId"]}): {nombre}, " +
                    (errores.Count == 0 ? texto.Split('\n').Count(l => l.Trim().Length > 0) + " lineas" : "con errores"));
                respuesta = new { NombreArchivo = nombre, Errores = errores };
            }
            var salida = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(respuesta));
            ctx.Response.StatusCode = status;
            ctx.Response.ContentType = "application/json";
            ctx.Response.OutputStream.Write(salida, 0, salida.Length);
            ctx.Response.Close();
        }

        public void Dispose() => listener.Close();

        public static void Main(string[] args)
        {
            bool conPuerto = args.Length > 0 && int.TryParse(args[0], out _);
            using (var servidor = new ServidorDespachos(conPuerto ? int.Parse(args[0]) : 5081, args.Skip(conPuerto ? 1 : 0).ToArray()))
            {
                Console.WriteLine("API Despachos en " + servidor.Url + " (Ctrl+C para terminar)");
                System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite);
            }
        }
    }
}
