/*
 * Obtains the SQL connection string and stores the downloaded rows (descargas_ws) for one interno.
 * ImportarDATA_SQL is the entry point: CargarInterno checks whether rows for the interno already
 * exist. Then either AgregarDescarga inserts directly, or EliminarRegistrosTabla and
 * AgregarDescarga run inside one transaction. All methods share one static command and connection.
 * The helpers check command.Transaction to decide whether to open and close the connection
 * themselves or leave that to the caller that began the transaction.
 */
using Privenex.Fenrador.Desktop;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Threading.Tasks;
using static System.Net.Mime.MediaTypeNames;

namespace Biblioteca
{
    public static class ConexionTemporalesWeb_SQL
    {
        /// <summary>
        /// This field is initialized before command and connection, so the connection is built from
        /// the string that ConexionSQL returns when the type is first used. An empty string there
        /// leaves a connection that fails on Open.
        /// </summary>
        static string connectionString = ConnectionString;

        static SqlCommand command = new SqlCommand();
        static SqlConnection connection = new SqlConnection(connectionString);

        static ConexionTemporalesWeb_SQL()
        {
            command.Connection = connection;
            command.CommandType = CommandType.Text;
        }

        public static string ConnectionString
        {
            get { return ConexionSQL(); }
            set { connectionString = value; }
        }

        /// <summary>
        /// Asks DataAccessConfig to resolve the INTERNOS entity and returns its static Connection.
        /// When the entity is not found, Conectar only logs, so this returns whatever Connection
        /// already held, which is null on the first call. An exception is logged and yields an
        /// empty string.
        /// </summary>
        public static string ConexionSQL()
        {
            try
            {
                GestionarVencimientosTemporales.DataAccessConfig.Conectar("INTERNOS");
                return GestionarVencimientosTemporales.DataAccessConfig.Connection;
            }
            catch (Exception ex)
            {
                Log.Add(ex.Message);
                return string.Empty;
            }

        }
        /// <summary>
        /// The result is the same as calling ImportarDATA_SQL directly.
        /// </summary>
        public static Task<bool> ImportarSQL(string interno, List<Descargas_ws> lista)
        {
            if (ImportarDATA_SQL(interno, lista).Result)
            {
                return Task.FromResult(true);
            }
            return Task.FromResult(false);
        }

        /// <summary>
        /// ExecuteScalar returns null when no row matches, so the result is true when at least one
        /// row exists for the interno. Errors are logged and give false.
        /// </summary>
        public static Task<bool> ComprobarInterno(Descargas_ws ws)
        {
            try
            {

                command.Parameters.Clear();
                command.CommandText = "SELECT *    FROM  [descargas_ws] WHERE interno = @interno";
                command.Parameters.AddWithValue("@interno", ws.Interno);
                connection.Open();

                return Task.FromResult(command.ExecuteScalar() != null);
            }

            catch (Exception ex)
            {
                Log.Add(ex.Message);
                return Task.FromResult(false);
            }
            finally
            {
                connection.Close();
            }
        }

        /// <summary>
        /// Deletes every row of the interno. Inside a transaction the connection is already open
        /// and has to stay open for the commit, so the connection is opened and closed here only
        /// when no transaction is set.
        /// </summary>
        static Task<bool> EliminarRegistrosTabla(string aux)
        {
            try
            {
                command.Parameters.Clear();
                command.CommandText = "DELETE [descargas_ws] WHERE interno = @interno";
                command.Parameters.AddWithValue("@interno", aux);
                if (command.Transaction == null) connection.Open();
                command.ExecuteNonQuery();

                return Task.FromResult(true);
            }

            catch (Exception ex)
            {
                Log.Add(ex.Message);
                return Task.FromResult(false);
            }
            finally
            {
                if (command.Transaction == null) connection.Close();
            }
        }

        public static Task<bool> ImportarDATA_SQL(string interno, List<Descargas_ws> aux)
        {
            try
            {
                // CargarInterno returns null for a blank interno or after a SqlException. It
                // returns true when the table has no rows for the interno and false when it does.
                // For example, the first load of an interno gets true and inserts directly, while
                // a later load gets false and replaces the old rows inside the transaction.
                if (CargarInterno(interno) != null)
                {
                    if(CargarInterno(interno).Result)
                    {
                        return AgregarDescarga(aux);
                    }
                    else
                    {
                        // The delete and the inserts share one transaction on the open
                        // connection; if an insert fails, closing it below rolls the delete back.
                        connection.Open();
                        command.Transaction = connection.BeginTransaction();
                        if (EliminarRegistrosTabla(interno).Result && AgregarDescarga(aux).Result)
                        {
                            command.Transaction.Commit();
                            return Task.FromResult(true);
                        }
                    }
                }

                // This is reached when CargarInterno returned null, or when the delete or an
                // insert failed; in the second case the transaction is never committed.
                return Task.FromResult(false);
            }
            catch (Exception ex)
            {
                Log.Add(ex.Message);
                return Task.FromResult(false);
            }
            finally
            {
                // The transaction is cleared before closing, so that later helper calls open and
                // close the connection on their own again.
                command.Transaction = null;
                connection.Close();
            }
        }

        /// <summary>
        /// Inserts one row per list element with the same command, rebinding all nineteen
        /// parameters each time. An empty list inserts nothing and returns true. A failure stops at
        /// that element, and rows already inserted stay unless a surrounding transaction is rolled
        /// back.
        /// </summary>
        public static Task<bool> AgregarDescarga(List<Descargas_ws> lista)
        {
            try
            {
                if (command.Transaction == null) connection.Open();
                foreach (Descargas_ws item in lista)
                {
                    command.CommandText = "INSERT INTO [descargas_ws] (interno, IDProducto, CantidadProducto, idext, dit, item, subitem, ncm, ncm_Producto, expctit, cantidad, factorponderacion, cif, totalFob_Producto, unidadDeclarada_Producto, estado_Producto, origen_Producto, marca_Producto, sufijo_Producto)      VALUES(@interno, @IDProducto, @CantidadProducto, @idext, @dit, @item, @subitem, @ncm, @ncm_p, @expctit, @cantidad, @factorponderacion, @cif, @totalFob, @unidadDeclarada, @estado, @origen, @marca, @sufijo) ";

                    command.Parameters.Clear();
                    command.Parameters.AddWithValue("@interno", item.Interno);
                    command.Parameters.AddWithValue("@IDProducto", item.IDProducto);
                    command.Parameters.AddWithValue("@CantidadProducto", item.CantidadProducto);
                    command.Parameters.AddWithValue("@idext", item.Idext);
                    command.Parameters.AddWithValue("@dit", item.Dit);
                    command.Parameters.AddWithValue("@item", item.Item);
                    command.Parameters.AddWithValue("@subitem", item.Subitem);
                    command.Parameters.AddWithValue("@ncm", item.Ncm);
                    command.Parameters.AddWithValue("@ncm_p", item.Ncm_prod);
                    command.Parameters.AddWithValue("@expctit", item.Expctit);
                    command.Parameters.AddWithValue("@cantidad", item.Cantidad);
                    command.Parameters.AddWithValue("@factorponderacion", item.Factorponderacion);
                    command.Parameters.AddWithValue("@cif", item.Cif);
                    command.Parameters.AddWithValue("@totalFob", item.TotalFob);
                    command.Parameters.AddWithValue("@unidadDeclarada", item.UnidadDeclarada);
                    command.Parameters.AddWithValue("@estado", item.Estado);
                    command.Parameters.AddWithValue("@origen", item.Origen);
                    command.Parameters.AddWithValue("@marca", item.Marca);
                    command.Parameters.AddWithValue("@sufijo", item.Sufijos);
                    command.ExecuteNonQuery();
                }

                return Task.FromResult(true);
            }
            catch (NullReferenceException ex)
            {
                Log.Add(ex.Message);
                return Task.FromResult(false);
            }
            catch (Exception ex)
            {
                Log.Add(ex.Message);
                return Task.FromResult(false);
            }
            finally
            {
                if (command.Transaction == null) connection.Close();
            }

        }

        /// <summary>
        /// The interno's rows are loaded into Descargas_ws objects only to count them: true means
        /// no rows exist, and false means some do. A blank interno or a SqlException gives null. A
        /// NULL numeric column becomes an empty string through ToString, so Parse throws a
        /// FormatException. That exception is not caught here and reaches ImportarDATA_SQL's catch.
        /// </summary>
        public static Task<bool> CargarInterno(string _interno)
        {
            List<Descargas_ws> lista = new List<Descargas_ws>();
            try
            {
                if (!string.IsNullOrWhiteSpace(_interno))
                {
                    command.Parameters.Clear();
                    command.CommandText = "SELECT *  FROM [descargas_ws]         WHERE interno = @interno;";
                    command.Parameters.AddWithValue("@interno", _interno);
                    connection.Open();
                    command.ExecuteNonQuery();

                    SqlDataReader dr = command.ExecuteReader();
                    while (dr.Read())
                    {

                        string interno = dr["interno"].ToString();
                        string iDProducto = dr["IDProducto"].ToString();
                        float cantidadProducto = float.Parse(dr["CantidadProducto"].ToString());
                        int idext = int.Parse(dr["idext"].ToString());
                        string dit = dr["dit"].ToString();
                        string item = dr["item"].ToString();
                        string subitem = dr["subitem"].ToString();
                        string ncm = dr["ncm"].ToString();
                        string ncm_prod = dr["ncm_Producto"].ToString();
                        string expctit = dr["expctit"].ToString();
                        float cantidad = float.Parse(dr["cantidad"].ToString());
                        float factorponderacion = float.Parse(dr["factorponderacion"].ToString());
                        float cif = float.Parse(dr["cif"].ToString());
                        decimal totalFob = decimal.Parse(dr["totalFob_Producto"].ToString());
                        string unidadDeclarada = dr["unidadDeclarada_Producto"].ToString();
                        string estado = dr["estado_Producto"].ToString();
                        string origen = dr["origen_Producto"].ToString();
                        string marca = dr["marca_Producto"].ToString();
                        string sufijos = dr["sufijo_Producto"].ToString();

                        lista.Add(new Descargas_ws(interno, iDProducto, cantidadProducto, idext, dit, item, subitem, ncm, ncm_prod, expctit, cantidad, factorponderacion, cif, totalFob, unidadDeclarada, estado, origen, marca, sufijos));
                    }

                    if (lista.Count > 0)
                    {
                        return Task.FromResult(false);
                    }
                    return Task.FromResult(true);
                }
                Log.Add("ERROR! No se admite un interno vacio");
                return null;
            }
            catch (SqlException ex)
            {
                Log.Add(ex.Message);
                return null;
            }
            finally
            {
                connection.Close();
            }
        }
    }
}
