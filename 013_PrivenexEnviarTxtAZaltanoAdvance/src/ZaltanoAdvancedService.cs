/*
 * Uploads a txt file to an HTTP API and builds a portal auto-login link. Both are authenticated by
 * an encrypted string holding today's date and the user name. The static constructor forces TLS
 * 1.2, creates one shared HttpClient on the configured API URL and sets the default salt and IV.
 * ObtenerCadenaAutenticacion builds the plaintext, Encriptar turns it into Base64 ciphertext, and
 * UrlTokenEncode makes that URL-safe for the link.
 */
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Security.Cryptography;
using System.Text;
using System.Threading;
using System.Threading.Tasks;

namespace Privenex.EnviarTxtAZaltanoAdvanced
{
    public static class ZaltanoAdvancedService
    {
        private static HttpClient httpClient;

        private static readonly String SalteoGenerico;
        private static readonly String KeyGenerico;

        /// <summary>
        /// Recomputed on every access from the current year and month, with no zero padding on the
        /// month; it becomes the fourth field of the upload's auth string.
        /// </summary>
        private static String claveMaestra => DateTime.Now.Year.ToString() + "MASTER_KEY_PART" + DateTime.Now.Month.ToString();

        static ZaltanoAdvancedService()
        {
            // This is a process-wide setting, set before any request is sent.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;

            httpClient = new HttpClient();
            httpClient.BaseAddress = new Uri(Properties.Settings.Default.UrlApiDespachos);

            SalteoGenerico = "SALT_PLACEHOLDER";
            KeyGenerico = "YOUR_IV_16_CHARS";
        }

        public static async Task<IEnumerable<string>> EnviarTxtAZaltanoAdvanced(int UsuarioId, string UserName, Byte[] txt, CancellationToken cancellationToken = default)
        {
            using (HttpRequestMessage message = new HttpRequestMessage(HttpMethod.Post, "/api/ArchivoDespacho/PostCargarArchivo"))
            {
                // TryAddWithoutValidation stores the raw Base64 value without parsing it as a
                // scheme and parameter.
                message.Headers.TryAddWithoutValidation("Authorization", ObtenerCadenaAutenticacion(UserName, claveMaestra));
                message.Content = new StringContent(JsonConvert.SerializeObject(new
                {
                    UsuarioId,
                    Archivo = Convert.ToBase64String(txt)
                }), Encoding.UTF8, "application/json");

                var respuesta = await httpClient.SendAsync(message, cancellationToken);

                Program.Log.Info("Txt enviado a zaltano advanced");
                Program.Log.Info("Status code respuesta: " + (int)respuesta.StatusCode);

                // The body is read and logged before EnsureSuccessStatusCode, so error responses
                // are logged too; a failing status then throws HttpRequestException.
                String contenidoRespuesta = await respuesta.Content.ReadAsStringAsync();

                Program.Log.Info("Contenido respuesta: " + contenidoRespuesta);

                respuesta.EnsureSuccessStatusCode();

                var resultado = JsonConvert.DeserializeObject<ResultadoEnviarTxt>(contenidoRespuesta);

                // When the response has no Errores, this returns an empty sequence, which the form
                // treats as success.
                return resultado.Errores?.Select(e => e.Descripcion) ?? Enumerable.Empty<string>();
            }
        }

        public static string ObtenerUrlAutoLogin(String UserName)
        {
            // With no Contraseña, the plaintext has three fields; the Base64 ciphertext is then
            // Base64-encoded again by UrlTokenEncode.
            String encryptedText = ObtenerCadenaAutenticacion(UserName);

            encryptedText = UrlTokenEncode(Encoding.ASCII.GetBytes(encryptedText));

            return Properties.Settings.Default.UrlPortalDespachos + "?Login=" + encryptedText;
        }

        private static string Encriptar(string Texto, string Contraseña, string Salteo = null, string Key = null)
        {
            // A blank salt or IV falls back to the static defaults, and both callers pass neither.
            if (Salteo == null || Salteo.Trim() == "")
                Salteo = SalteoGenerico;
            if (Key == null || Key.Trim() == "")
                Key = KeyGenerico;

            Rfc2898DeriveBytes icp;
            byte[] Result, keyData;

            keyData = System.Text.Encoding.UTF8.GetBytes(Texto);
            var T2 = System.Text.Encoding.ASCII.GetBytes(Salteo);

            using (icp = new Rfc2898DeriveBytes(Contraseña, T2))
            {
                // 32 derived bytes give a 256-bit key; the IV from Key must be 16 ASCII bytes to
                // match the 128-bit block, or CreateEncryptor throws.
                Result = icp.GetBytes(32);
            }

            // Zero padding fills the last block with zero bytes, so a 40-byte plaintext encrypts
            // to 48 bytes.
            RijndaelManaged algo = new RijndaelManaged
            {
                Mode = CipherMode.CBC,
                Padding = PaddingMode.Zeros
            };

            using (RijndaelManaged RM = algo)
            {
                using (var encryptor = RM.CreateEncryptor(Result, System.Text.Encoding.ASCII.GetBytes(Key)))
                using (MemoryStream MS = new MemoryStream())
                {
                    using (CryptoStream CS = new CryptoStream(MS, encryptor, CryptoStreamMode.Write))
                    {
                        CS.Write(keyData, 0, keyData.Length);
                        // FlushFinalBlock writes the padded last block before MS.ToArray reads the
                        // stream; without it, that block would be missing.
                        CS.FlushFinalBlock();
                        Result = MS.ToArray();
                        CS.Close();
                    }
                    MS.Close();
                };
            }

            return Convert.ToBase64String(Result); //return the encrypted text
        }

        private static String ObtenerCadenaAutenticacion(String NombreUsuario, String Contraseña = null)
        {
            // Day and month are not zero-padded, so the fifth of March gives
            // "LOGIN|5/3/<year>|name".
            String plainText = $"LOGIN|{DateTime.Now.Day}/{DateTime.Now.Month}/{DateTime.Now.Year}|{NombreUsuario}";

            if (!String.IsNullOrWhiteSpace(Contraseña))
            {
                plainText += "|" + Contraseña;
            }

            // Contraseña is only an extra plaintext field; key derivation always uses this fixed
            // password.
            return ZaltanoAdvancedService.Encriptar(plainText, "ENCRYPTION_PASSWORD");
        }

        private static string UrlTokenEncode(byte[] input)
        {
            if (input == null)
                throw new ArgumentNullException("input");

            if (input.Length < 1)
                return String.Empty;

            char[] chArray = (char[])null;
            string str = Convert.ToBase64String(input);

            if (str == null)
                return (string)null;

            int charCount;

            // Walks back over trailing '=' (char 61) so that charCount ends as the length without
            // padding.
            for (charCount = str.Length; charCount > 0; --charCount)
            {
                if ((int)str[charCount - 1] != 61)
                    break;
            }

            chArray = new char[charCount + 1];

            // The last character is the digit for the padding count removed: "QUJD" becomes
            // "QUJD0", and "QUI=" becomes "QUI1".
            chArray[charCount] = (char)(48 + str.Length - charCount);

            for (int index = 0; index < charCount; ++index)
            {
                char ch = str[index];
                switch (ch)
                {
                    // '+' and '/' become '-' and '_' so the token survives in a query string.
                    case '+':
                        chArray[index] = '-';
                        continue;
                    case '/':
                        chArray[index] = '_';
                        continue;
                    case '=':
                        chArray[index] = ch;
                        continue;
                    default:
                        chArray[index] = ch;
                        continue;
                }
            }

            return new string(chArray);
        }

        /// <summary>
        /// Json.NET maps the response fields onto these properties by name.
        /// </summary>
        private class ResultadoEnviarTxt
        {
            public String NombreArchivo { get; set; }

            public IEnumerable<Error> Errores { get; set; }

            public class Error
            {
                public string Codigo { get; set; }

                public string Descripcion { get; set; }
            }
        }
    }
}
