/*
 * Downloads the latest transfer data for a user from a web API and writes it into the descargas_ws
 * table. LoadData_Cancelaciones_SQL drives the flow. GetToken posts the credentials and saves them
 * through ConexionTemporalesUSR_SQL. GetDataAPI then fetches the product list using the returned
 * bearer token. The loop flattens each product and its cancellations into Descargas_ws rows in the
 * shared ListDescargas, and ConexionTemporalesWeb_SQL.ImportarDATA_SQL stores them for the given
 * interno. Every step blocks on .Result, so the returned task is already completed.
 */
using Privenex.Fenrador.Desktop;
using Newtonsoft.Json;
using Newtonsoft.Json.Serialization;
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Http.Headers;
using System.Threading.Tasks;

namespace Biblioteca
{
    public static class ConexionAPI
    {
        /// <summary>
        /// This list is shared across calls and cleared at the start of each load, so afterwards it
        /// holds only the rows built by the latest call, including a partial list when that load
        /// aborted.
        /// </summary>
        static List<Descargas_ws> ListDescargas = new List<Descargas_ws>();

        /// <summary>
        /// Carga los datos en SQL
        /// </summary>
        /// <param name="interno">
        /// Interno de la entidad de cada cliente
        /// </param>
        /// <returns>
        /// devuelve:
        /// True si la base de datos se actualizo correctamente
        /// Flase si la base de dato no se actualizo
        /// </returns>
        public static Task<bool> LoadData_Cancelaciones_SQL(string usuario, string interno,string pass)
        {
            // The result is false on every failure path, each logged first, and true only when the
            // SQL import reports success. A product with N cancellations yields N rows, and a
            // product with none yields one row.
            try
            {
                ListDescargas.Clear();
                // GetToken returns null when the login request throws a WebException. Both null
                // and an empty response body land in the credentials branch below.
                string token = GetToken(usuario, pass).Result;
                if (!string.IsNullOrEmpty(token))
                {
                    // A null result and an empty list are handled the same way; GetDataAPI returns
                    // null on a non-success status or on any exception.
                    List<V_Subitems_transferencia_Zaltano> descargasItems = GetDataAPI(token, usuario).Result;
                    if (descargasItems != null && descargasItems.Count > 0)
                    {
                        foreach (var item in descargasItems)
                        {
                            if (item.ListCancelaciones.Count > 0)
                            {
                                // There is one row per cancellation, and each row repeats the
                                // product-level fields.
                                foreach (var cancelaciones in item.ListCancelaciones)
                                {
                                    // Creo las varibales
                                    float cif, factor, cant, cantidad_prod;
                                    decimal fob;
                                    // Each value goes through ToString and back through TryParse
                                    // in the current culture, so the double 2.5 becomes "2.5" and
                                    // parses back to 2.5f. A null cantidad, factorponderacion or
                                    // cif becomes an empty string, fails to parse and sends the
                                    // load to the error branch.
                                    int idx;
                                    // Seteo las variables
                                    if (
                                        float.TryParse(item.CantidadProducto.ToString(), out cantidad_prod) &&
                                        int.TryParse(item.idext.ToString(), out idx) &&
                                        float.TryParse(cancelaciones.cantidad.ToString(), out cant) &&
                                        float.TryParse(cancelaciones.factorponderacion.ToString(), out factor) &&
                                        float.TryParse(cancelaciones.cif.ToString(), out cif) &&
                                        decimal.TryParse(item.FOB.ToString(), out fob)
                                        )
                                    {
                                        // The arguments follow the Descargas_ws constructor order,
                                        // which is also the column order used by AgregarDescarga.
                                        // The marca slot receives the same upper-cased literal in
                                        // both branches.
                                        ListDescargas.Add(
                                            new Descargas_ws(
                                                interno,
                                                item.IDProducto,
                                                cantidad_prod,
                                                idx, /* ID extencion*/
                                                cancelaciones.dit,
                                                cancelaciones.item,
                                                cancelaciones.subitem,
                                                cancelaciones.ncm,
                                                item.NcmProducto, /* ncm del producto*/
                                                cancelaciones.expctit,
                                                cant, /*cantidad de transaccion*/
                                                factor,
                                                cif,
                                                fob,
                                                item.UnidadDeclarada,
                                                item.EstadoMercaderia,
                                                item.PaisOrigen,
                                                "Evronia".ToUpper(),
                                                item.Sufijos)
                                            );
                                    }
                                    else
                                    {
                                        // A single unparsable cancellation ends the whole load
                                        // before anything reaches SQL, and the rows built for
                                        // earlier products are dropped.
                                        Log.Add("ERROR! Datos incorrectos para ser procesados");
                                        return Task.FromResult(false);
                                    }
                                }
                            }
                            else
                            {
                                // For a product without cancellations the cancellation text fields
                                // are empty strings, and cantidad, factorponderacion and cif stay
                                // 0. If CantidadProducto, idext or FOB fail to parse here, the
                                // product is skipped without logging and the load goes on.
                                float cif =0, factor = 0, cant = 0, cantidad_prod = 0;
                                decimal fob = 0;
                                int idx = 0;

                                // Seteo las variables
                                if (
                                    float.TryParse(item.CantidadProducto.ToString(), out cantidad_prod) &&
                                    int.TryParse(item.idext.ToString(), out idx) &&
                                    decimal.TryParse(item.FOB.ToString(), out fob)
                                    )
                                {
                                    ListDescargas.Add(
                                        new Descargas_ws(
                                            interno,
                                            item.IDProducto,
                                            cantidad_prod,
                                            idx, /* ID extencion*/
                                            "",
                                            "",
                                            "",
                                            "",
                                            item.NcmProducto, /* ncm del producto*/
                                            "",
                                            cant, /*cantidad de transaccion*/
                                            factor,
                                            cif,
                                            fob,
                                            item.UnidadDeclarada,
                                            item.EstadoMercaderia,
                                            item.PaisOrigen,
                                            "Evronia".ToUpper(),
                                            item.Sufijos)
                                        );
                                }
                            }
                        }
                        // ImportarDATA_SQL either inserts directly or first deletes the interno's
                        // existing rows. A false result from it falls through to the final return
                        // false.
                        if (ConexionTemporalesWeb_SQL.ImportarDATA_SQL(interno, ListDescargas).Result)
                        {
                            return Task.FromResult(true);
                        }
                        else
                        {
                            Log.Add("ERROR! No se pudo insertar los datos em SQL");
                        }
                    }
                    else
                    {
                        Log.Add("ERROR! No se pudo descargar los datos de la API");
                        return Task.FromResult(false);
                    }
                }
                else
                {
                    Log.Add("ERROR! Usuario / Pass -> Incorrectos");
                    return Task.FromResult(false);
                }
                // This line is reached only when the SQL import returned false.
                return Task.FromResult(false);
            }
            catch (WebException ex)
            {
                // Only WebException is handled here; any other exception propagates to the caller.
                Log.Add(ex.Message);
                return Task.FromResult(false);
            }
        }


        /// <summary>
        /// Hace la autenticacion del usuario
        /// </summary>
        public static async Task<string> GetToken(string userName, string pass)
        {
            // The serialized _Usuario is posted as JSON to the configured base URL plus api/Login,
            // and the response body is returned unchanged as the token. UploadString is
            // synchronous, so the method completes before it returns its task.
            try
            {
                _Usuario usuario = new _Usuario(userName, pass);
                // The base URL setting has to end with a slash, because the path is appended to it
                // directly.
                var url = Properties.Settings.Default.UrlApiTemporales + "api/Login";
                var requestMethod = "POST";
                var contentType = "application/json";

                using (var client = new WebClient())
                {
                    var ususarioJson = JsonConvert.SerializeObject(usuario, Formatting.Indented);
                    client.Headers.Add(HttpRequestHeader.ContentType, contentType);
                    var token = client.UploadString(url, requestMethod, ususarioJson);

                    // This runs only after the login request returned without a WebException. A
                    // failed save of the credentials is only logged, and the token is still
                    // returned.
                    if(!ConexionTemporalesUSR_SQL.ImportarSQL(usuario.Usuario, pass).Result)
                    {
                        Log.Add("ERROR! No se ha podido actualizar el estado del usuario");
                    }

                    return await Task.FromResult(token);
                }
            }
            catch (WebException ex)
            {
                Log.Add(ex.Message);
                return null;
            }
        }

        /// <summary>
        /// Carga los datos de la API
        /// </summary>
        private static async Task<List<V_Subitems_transferencia_Zaltano>> GetDataAPI(string token, string usuario)
        {
            // The user id goes into the query string, and the token into the Authorization header.
            // A non-success status returns null, and any exception is logged and also returns
            // null, so callers see a single failure signal.
            try
            {
                var url = Properties.Settings.Default.UrlApiTemporales + "api/temporales/GetUltimaDescargaFromTemporalesWeb?IDUsuario=" + usuario;
                using (var client = new System.Net.Http.HttpClient())
                {
                    client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                    var response = await client.GetAsync(url);

                    if (response.IsSuccessStatusCode)
                    {
                        var json = await response.Content.ReadAsStringAsync();
                        // The JSON array becomes products, each with its nested ListCancelaciones.
                        // Null JSON values are ignored, so the affected properties keep their
                        // defaults.
                        var settings = new JsonSerializerSettings()
                        {
                            NullValueHandling = NullValueHandling.Ignore,
                            StringEscapeHandling = StringEscapeHandling.EscapeNonAscii,
                            ContractResolver = new DefaultContractResolver
                            {
                                NamingStrategy = new CamelCaseNamingStrategy()
                            },
                            Formatting = Formatting.None
                        };
                        object data = JsonConvert.DeserializeObject(json, settings);
                        return JsonConvert.DeserializeObject<List<V_Subitems_transferencia_Zaltano>>(json, settings);
                    }
                }
                return null;
            }
            catch (Exception ex)
            {
                Log.Add(ex.Message);
                return null;
            }
        }
    }
}
